' Builds one shared setup grid and hands its values to a SetupController. Display clears the
' inherited Sheet and shapes it as 250 rows by 13 columns. Each setting row then gets a label in
' column 0 and check box, combo box or text cells in columns 1–12, one for each numbered sub-item
' in the label. Only after that layout is finished does Display call SuRead with account "00".
' Save passes the same account literal to a fresh SetupController's Save. Callers reach the class
' through the lazily created Instance, so they all share the same sheet.
Imports cspModCommon.JobCommon

''' <summary>
''' Sheet and the cell helpers used below (AddSpan, ComboBoxCellADD, CheckBoxCellADD,
''' TextBoxCellADD, RowHeightFit, DisplayChogiSetting) are not declared in this class; they come
''' from SheetViewClass or from the imported JobCommon members. ISetup requires the Save/Display
''' pair.
''' </summary>
Public Class ServerController
    Inherits SheetViewClass
    Implements ISetup

    ''' <summary>
    ''' Backing field for Instance. It stays Nothing until the first read of Instance and is never
    ''' cleared here, so the object lives for the rest of the process.
    ''' </summary>
    Private Shared _instance As ServerController

    ''' <summary>
    ''' Lazy single instance: the first read constructs the controller and every later read returns
    ''' that same object. State such as the sheet layout from the last Display call is therefore
    ''' shared by all callers.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As ServerController
        Get
            ' Only the first access sees Nothing; after construction the check is skipped and the
            ' stored object is returned unchanged.
            If _instance Is Nothing Then
                _instance = New ServerController()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Persists the grid's settings through SetupController for account "00". The return value is
    ''' True whenever SetupController.Save returns without throwing; that call's own outcome is not
    ''' inspected, and an exception from it propagates to the caller.
    ''' </summary>
    Public Function Save() As Boolean Implements ISetup.Save
        ' A new SetupController is created per call rather than kept in a field, so no controller
        ' state carries over between Save and Display.
        Dim Control As New SetupController
        ' Same literal account code that Display passes to SuRead; the read and write sides stay
        ' paired only while the two literals match.
        Dim Account As String = "00"

        Control.Save(Account)
        Return True
    End Function

    ''' <summary>
    ''' Sets one font object on every cell of column 0, the label column. Several labels pad
    ''' sub-items with spaces so the values after their arrows line up in a column, and that
    ''' alignment depends on the face chosen here.
    ''' </summary>
    Private Sub SetSheetFont()
        ' The cells keep the font for drawing, so it is not disposed here.
        Dim font As New Font("굴림체", 9)
        ' The range runs from row 0 to RowCount - 1 in column 0, so it covers only the rows that
        ' exist when this runs. Called with RowCount at 0, the end row would be -1; Display avoids
        ' that by calling it after RowCount is set to 250.
        Sheet.Cells(0, 0, Sheet.RowCount - 1, 0).Font = font
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid on each call, in this order: clear, shape, skin and font, headers,
    ''' base setup, per-row labels and editors, a final pass that fits every row and handles rows
    ''' 223–249, and last the stored-value load. Returns True once SuRead returns, without
    ''' inspecting that call's result.
    ''' </summary>
    Public Function Display() As Boolean Implements ISetup.Display
        Dim ix As Integer

        With Sheet
            ' Rows are dropped and the sheet is reset before any shape is set. A second Display
            ' call therefore starts from the same empty sheet as the first instead of layering
            ' spans and cell types onto the previous layout. Reset would also wipe anything set
            ' before it, so all setup comes after.
            .RowCount = 0
            .Reset()
            .SheetName = "Server Setup"
            ' Column 0 holds the label and columns 1–12 hold values. Sheet row 39 fills every
            ' column from 1 to 12 with an editor, so 13 is the smallest count that fits it;
            ' lowering this breaks that row first.
            .ColumnCount = 13
            ' The final loop walks rows 0 through 249 and relies on exactly this count. Rows 0–222
            ' are labelled explicitly, and rows 223–249 are treated as spare by that loop.
            .RowCount = 250
            .ActiveRowIndex = 0
            ' Each CType(CType(n, Byte), Integer) simply yields n as an Integer, and every
            ' Color.FromArgb call here takes three such values as red, green and blue. The
            ' remaining arguments are the skin's fixed colours, grid-line style, on/off flags and
            ' header and data-area style names.
            .ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", SystemColors.AppWorkspace, Color.White, Color.Black, Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(118, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, Color.MediumSeaGreen, Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(61, Byte), Integer)), Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer)), Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer)), Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(156, Byte), Integer)), Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer)), Color.White, Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(235, Byte), Integer)), False, False, False, True, True, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", Nothing)
            ' Must follow the RowCount assignment: SetSheetFont computes its range from RowCount,
            ' so calling it earlier would cover no rows.
            SetSheetFont()

            ' Column 0 gets a text caption. Columns 1–12 show their own index number, so a
            ' sub-item written as "3." in a row's label sits under the header showing 3.
            .ColumnHeader.Cells(0, 0).Value = "명 칭"
            For ix = 1 To 12
                .ColumnHeader.Cells(0, ix).Value = ix
            Next
            ' Freezing one column keeps the labels in view while the user scrolls right through
            ' the value columns.
            .FrozenColumnCount = 1

            ' Runs after the sheet has its final size, skin, font and headers but before any row
            ' below is labelled or given editor cells. Per-row calls that follow it act on
            ' whatever it leaves in place.
            DisplayChogiSetting()

            ' Row 0 is a single-value row: a label and a span call on column 1 with False, and no
            ' editor type set here.
            .Cells.Get(0, 0).Value = "화 면 명 칭"
            ' Calls with True begin one column past the last value column. Calls with False begin
            ' on the last value column itself; for row 0 that is column 1, since it has one value.
            AddSpan(0, 1, False, 1)
            ' Row 1 shows the pattern used by most rows: the label lists numbered sub-items joined
            ' by vbCrLf, each number N gets an editor in column N, and the span call starts at the
            ' first unused column. With three items that means columns 1–3 and a span from column
            ' 4.
            .Cells.Get(1, 0).Value = "    1. 의원/병원" + vbCrLf +
                                     "    2.시단위병원여부" + vbCrLf +
                                     "    3. 지역구분"
            ' Display texts and stored values are paired by index, so both arrays must keep the
            ' same length and order. Each display text starts with its code, for example "M.
            ' ..." at index 1 stores "M". The final number differs from row to row (0, 100, 200,
            ' 500 and others) and is passed through unchanged.
            ComboBoxCellADD(1, 1, New String() {"L.   의원", "M.   병원"}, New String() {"L", "M"}, 0)
            CheckBoxCellADD(1, 2, "시단위병원")
            ComboBoxCellADD(1, 3, New String() {"1.   의료취약지역", "2.   서울특별시및 광역시구지역"}, New String() {"1", "2"}, 100)
            AddSpan(1, 4, True, 1)
            ' This early fit is repeated for every row in the closing loop; that later pass is the
            ' one left in effect.
            RowHeightFit(1)

            .Cells.Get(2, 0).Value = "    1. 한방사용" + vbCrLf +
                                     "    2. 한방병원(양방병원=N)" + vbCrLf +
                                     "    3. 한방병원(양방협진사용여부)"
            CheckBoxCellADD(2, 1, "한방사용")
            CheckBoxCellADD(2, 2, "한방병원")
            CheckBoxCellADD(2, 3, "한방병원(양방협진)")
            AddSpan(2, 4, True, 1)

            ' Nine sub-items map to columns 1–9, and the span starts at column 10. The text after
            ' each arrow is only a hint in the label; nothing here writes it into the value cells.
            ' Item 8 takes free text, so column 8 gets a text cell, while items 6 and the flags
            ' get a combo and check boxes.
            .Cells.Get(3, 0).Value = "병원설정" + vbCrLf +
                                     "    1. NonChart(OCS)여부           → Y" + vbCrLf +
                                     "    2. NonChart여부(병원)          → Y" + vbCrLf +
                                     "    3. EMR 여부                    → Y" + vbCrLf +
                                     "    4. EMR입원수납자료별도생성여부 → Y" + vbCrLf +
                                     "    5. EMR사인여부                 → Y" + vbCrLf +
                                     "    6. 사인시점                    → 1" + vbCrLf +
                                     "    7. 병동적용여부                → Y " + vbCrLf +
                                     "    8. EMR서버컴퓨터               → SERVER" + vbCrLf +
                                     "    9. 장기요양점검표 적용여부     → N"
            CheckBoxCellADD(3, 1, "OCS")
            CheckBoxCellADD(3, 2, "병원")
            CheckBoxCellADD(3, 3, "EMR")
            CheckBoxCellADD(3, 4, "입원수납자료")
            CheckBoxCellADD(3, 5, "EMR사인")
            ComboBoxCellADD(3, 6, New String() {"0.   저장시", "1.   로그인시"}, New String() {"0", "1"}, 100)
            CheckBoxCellADD(3, 7, "병동적용")
            ' Text cells take the row, the column, two Boolean flags, a string and a trailing 1.
            ' Across this method the string is either String.Empty or "*", and the first flag is
            ' True only on a handful of rows (3, 5, 27, 28, 29).
            TextBoxCellADD(3, 8, True, False, String.Empty, 1)
            CheckBoxCellADD(3, 9, "점검표적용")
            AddSpan(3, 10, True, 1)

            ' Row 4 has no label or editor; it gets only the True span from column 1, the same
            ' treatment the closing loop gives spare rows 223–249.
            AddSpan(4, 1, True, 1)
            .Cells.Get(5, 0).Value = "1. 관 리 자 PassWord"
            ' The rows that pass "*" as the string are ones whose labels name a password, an ID, a
            ' server IP or a port, such as rows 5, 79, 82, 84, 85, 158, 160, 189 and 221.
            TextBoxCellADD(5, 1, True, False, "*", 1)
            AddSpan(5, 1, False, 1)

            ' Three items: a four-way combo in column 1 and two check boxes in columns 2 and 3,
            ' then a span from column 4.
            .Cells.Get(6, 0).Value = "진료대기자 설정" + vbCrLf +
                                     "    1. 진료대기자           → 1" + vbCrLf +
                                     "    2. 입원대기협진표시여부 → Y" + vbCrLf +
                                     "    3. 컨설트종료시표시안함 → Y"
            ComboBoxCellADD(6, 1, New String() {"1.   전체", "2.   사업자별전체", "3.   진찰실별", "4.   진료실ID별"}, New String() {"1", "2", "3", "4"}, 100)
            CheckBoxCellADD(6, 2, "협진표시")
            CheckBoxCellADD(6, 3, "컨설트표시X")
            AddSpan(6, 4, True, 1)

            .Cells.Get(7, 0).Value = "입원사용여부"
            CheckBoxCellADD(7, 1, "사용")
            AddSpan(7, 2, True, 1)

            ' Single item, stored as "0", "1" or "2". The label's arrow shows "0" as the sample
            ' value.
            .Cells.Get(8, 0).Value = "1. 상병, 기초검사, 자격확인내역 표시방법 → 0"
            ComboBoxCellADD(8, 1, New String() {"0.   자격확인내역", "1.   기초검사", "2.   상병"}, New String() {"0", "1", "2"}, 100)
            AddSpan(8, 2, True, 1)

            ' Rows 9 and 10 list two items but get no editor calls, so columns 1 and 2 keep
            ' whatever cell type the sheet already has. Their span starts at column 3, one past
            ' the second item.
            .Cells.Get(9, 0).Value = "    1. 자보약품(100)" + vbCrLf +
                                     "    2. 행위료(100)"
            AddSpan(9, 3, True, 1)

            .Cells.Get(10, 0).Value = "    1. 일반약품(100)" + vbCrLf +
                                     "    2. 행위료(100)"
            AddSpan(10, 3, True, 1)

            ' The label spells out the accepted four-character codes (two amounts, each followed
            ' by N, Y or R), but no editor constrains them: the row uses the single-value pattern
            ' with no cell type set here.
            .Cells.Get(11, 0).Value = "1. 수납금액(010N,010Y,100N,100Y N:절사,Y:올림,R:반올림) → 100N"
            AddSpan(11, 1, False, 1)

            .Cells.Get(12, 0).Value = "1. 예외지역코드 → 01"
            ' The first option stores two spaces rather than a digit code. Anything that matches
            ' on "00", "01" or "13" will not treat that option as any of those codes.
            ComboBoxCellADD(12, 1, New String() {"      해당없음",
                                                 "00.   예외지역 + 정신요양시설",
                                                 "01.   예외지역",
                                                 "13.   정신보건법에 의해 정신요양시설에 수용중인 정신질환자 및 정신분열증,조울증 등 자신 또는 타인을 해할 우려가 있는 정신질환자"},
                                                New String() {"  ", "00", "01", "13"}, 500)
            AddSpan(12, 2, True, 1)

            ' Three comma-separated times in the label map to columns 1–3 with no editors, hence
            ' the span starting at column 4.
            .Cells.Get(13, 0).Value = "마감구분시간( 시작,   평일마감, 토요일마감) → 09:00,20:00,15:00"
            AddSpan(13, 4, True, 1)

            .Cells.Get(14, 0).Value = "PACS" + vbCrLf +
                                      "    1. 사용여부     → Y" + vbCrLf +
                                      "    2. 업체구분     → 1" + vbCrLf +
                                      "    3. 판독여부     → Y" + vbCrLf +
                                      "    4. 완료연동여부 → N"
            CheckBoxCellADD(14, 1, "PACS 사용")
            ' Codes run "1"–"9" and then "A"–"M", 22 entries in each array; adding a system means
            ' appending to both arrays at the same position.
            ComboBoxCellADD(14, 2, New String() {"1.   PACS PLUS(V1.0)",
                                                 "2.   MARO TECH",
                                                 "3.   INFINITT",
                                                 "4.   TECHHEIM",
                                                 "5.   PACS PLUS(V1.1)",
                                                 "6.   PACSPLUS(V1.2)",
                                                 "7.   CAD IMPACT(IView)",
                                                 "8.   CLIT(T-View)",
                                                 "9.   RAY PAX",
                                                 "A.   INFINITT(G3)",
                                                 "B.   한국의료영상기술",
                                                 "C.   태영소프트(S-View)",
                                                 "D.   MED PAX(APAX)",
                                                 "E.   메디엔(WozPACS)",
                                                 "F.   DIMEDI(ZeroPACS)",
                                                 "G.   태영소프트(ZeTTA PACS)",
                                                 "H.   EM Tech",
                                                 "I.   TPlus",
                                                 "J.   JINNY PACS",
                                                 "K.   Inviz",
                                                 "L.   CLIT(뷰텍)",
                                                 "M.   헬스허브"},
                                                  New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M"}, 200)
            CheckBoxCellADD(14, 3, "판독")
            CheckBoxCellADD(14, 4, "완료연동")
            AddSpan(14, 5, True, 1)

            .Cells.Get(15, 0).Value = "대기자디스플레이 사용여부(Y/N)  → Y"
            CheckBoxCellADD(15, 1, "디스플레이")
            CheckBoxCellADD(15, 2, "지원실")
            AddSpan(15, 3, True, 1)

            .Cells.Get(16, 0).Value = "수납등록 사용여부(Y/N)  → Y"
            CheckBoxCellADD(16, 1, "수납등록")
            AddSpan(16, 2, True, 1)

            ' Row 17 leaves column 4 untouched: item 4 is a computer name, so only columns 1–3, 5
            ' and 6 get editors before the span at column 7.
            .Cells.Get(17, 0).Value = "음성" + vbCrLf +
                                      "    1. 사용여부               → Y" + vbCrLf +
                                      "    2. 진료실별방송           → Y" + vbCrLf +
                                      "    3. 다른컴퓨터방송사용여부 → Y" + vbCrLf +
                                      "    4. 방송컴퓨터명           → 접수실 " + vbCrLf +
                                      "    5. 진료실호출 설정        -> 1" + vbCrLf +
                                      "    6. 호출음성 설정          -> 1 "
            CheckBoxCellADD(17, 1, "사용")
            CheckBoxCellADD(17, 2, "진료실별방송")
            ComboBoxCellADD(17, 3, New String() {"Y.   다른컴퓨터1", "C.   커스텀설정"}, New String() {"Y", "C"}, 100)
            ComboBoxCellADD(17, 5, New String() {"1.   진료실 명칭호출", "2.   진료실 번호호출"}, New String() {"1", "2"}, 130)
            ComboBoxCellADD(17, 6, New String() {"1.   띄어읽기", "2.   붙여읽기"}, New String() {"1", "2"}, 90)
            AddSpan(17, 7, True, 1)

            .Cells.Get(18, 0).Value = "처방자료이동" + vbCrLf +
                                      "    1. 사용여부(Y/N)     → Y" + vbCrLf +
                                      "    2. 상병이동여부(Y/N) → Y"
            CheckBoxCellADD(18, 1, "처방자료이동")
            CheckBoxCellADD(18, 2, "상병이동")
            AddSpan(18, 3, True, 1)

            .Cells.Get(19, 0).Value = "EDI 설정" + vbCrLf +
                                      "    1. EDI전송방식     → H  " + vbCrLf +
                                      "    2. 산재EDI전송방식 → Y" + vbCrLf +
                                      "    3. 자보EDI사용여부 → Y"
            ' Items 1 and 2 of this row use different option sets: column 1 accepts three codes
            ' and column 2 only two, so a code valid in one is not always valid in the other.
            ComboBoxCellADD(19, 1, New String() {"N.   VAN", "Y.   WEB", "H.   HIRA"}, New String() {"N", "Y", "H"}, 100)
            ComboBoxCellADD(19, 2, New String() {"N.   VAN", "Y.   WEB"}, New String() {"N", "Y"}, 100)
            CheckBoxCellADD(19, 3, "자보EDI")
            AddSpan(19, 4, True, 1)

            ' Rows 20–22 and 24–26 each hold one database name in a plain text cell. The text cell
            ' and the False span both use column 1.
            .Cells.Get(20, 0).Value = "외래검색데이터베이스  → WGDATA"
            TextBoxCellADD(20, 1, False, False, String.Empty, 1)
            AddSpan(20, 1, False, 1)

            .Cells.Get(21, 0).Value = "입원검색데이터베이스  → IGDATA"
            TextBoxCellADD(21, 1, False, False, String.Empty, 1)
            AddSpan(21, 1, False, 1)

            .Cells.Get(22, 0).Value = "한방데이터베이스  → HCS2002"
            TextBoxCellADD(22, 1, False, False, String.Empty, 1)
            AddSpan(22, 1, False, 1)

            .Cells.Get(23, 0).Value = "외래 이전일자 처방 반복" + vbCrLf +
                                      "    1.사용여부  → Y" + vbCrLf +
                                      "    2. 투약     → Y" + vbCrLf +
                                      "    3. 주사     → Y" + vbCrLf +
                                      "    4. 물리치료 → Y"
            CheckBoxCellADD(23, 1, "처방반복")
            CheckBoxCellADD(23, 2, "투약")
            CheckBoxCellADD(23, 3, "주사")
            CheckBoxCellADD(23, 4, "물리치료")
            AddSpan(23, 5, True, 1)

            .Cells.Get(24, 0).Value = "한방외래검색데이터베이스  → HWGDATA"
            TextBoxCellADD(24, 1, False, False, String.Empty, 1)
            AddSpan(24, 1, False, 1)

            .Cells.Get(25, 0).Value = "한방입원검색데이터베이스  → HIGDATA"
            TextBoxCellADD(25, 1, False, False, String.Empty, 1)
            AddSpan(25, 1, False, 1)

            .Cells.Get(26, 0).Value = "진료데이터베이스  → JINRYO"
            TextBoxCellADD(26, 1, False, False, String.Empty, 1)
            AddSpan(26, 1, False, 1)

            ' Nine form-version items map to nine text cells in columns 1–9. The span starts at
            ' column 10.
            .Cells.Get(27, 0).Value = "EDI서식버전" + vbCrLf +
                                      "    1. 양방의과     → 089" + vbCrLf +
                                      "    2. 산재         → 070" + vbCrLf +
                                      "    3. 자보         → 070" + vbCrLf +
                                      "    4. 장기요양     → 089" + vbCrLf +
                                      "    5. 정신과정액   → 086" + vbCrLf +
                                      "    6. DRG          → 087" + vbCrLf +
                                      "    7. 혈액투석정액 → 087 " + vbCrLf +
                                      "    8. 한방의과     → 089" + vbCrLf +
                                      "    9. 완화의료정액 → 089"
            ' The label is fitted here and then again by the closing loop, after the cells in this
            ' row are typed.
            RowHeightFit(27)

            TextBoxCellADD(27, 1, True, False, String.Empty, 1)
            TextBoxCellADD(27, 2, True, False, String.Empty, 1)
            TextBoxCellADD(27, 3, True, False, String.Empty, 1)
            TextBoxCellADD(27, 4, True, False, String.Empty, 1)
            TextBoxCellADD(27, 5, True, False, String.Empty, 1)
            TextBoxCellADD(27, 6, True, False, String.Empty, 1)
            TextBoxCellADD(27, 7, True, False, String.Empty, 1)
            TextBoxCellADD(27, 8, True, False, String.Empty, 1)
            TextBoxCellADD(27, 9, True, False, String.Empty, 1)
            AddSpan(27, 10, True, 1)

            ' Rows 28 and 29 take absolute directory paths in column 1 and pass True as the first
            ' text-cell flag, like the version cells above.
            .Cells.Get(28, 0).Value = "EDI송신자료디렉토리(절대경로)"
            TextBoxCellADD(28, 1, True, False, String.Empty, 1)
            AddSpan(28, 1, False, 1)

            .Cells.Get(29, 0).Value = "EDI수신자료디렉토리(절대경로)"
            TextBoxCellADD(29, 1, True, False, String.Empty, 1)
            AddSpan(29, 1, False, 1)

            ' Row 30 is a blank spacer handled the same way as row 4.
            AddSpan(30, 1, True, 1)
            .Cells.Get(31, 0).Value = "    1. 입원상병청구단위별입력여부 → Y" + vbCrLf +
                                      "    2. 참고사항청구단위별입력여부 → Y" + vbCrLf +
                                      "    3. 외래상병일자별입력여부     → Y" + vbCrLf +
                                      "    4. 외래진료실별상병입력여부(외래일자별인경우) → Y"
            RowHeightFit(31)

            CheckBoxCellADD(31, 1, "입원상병")
            CheckBoxCellADD(31, 2, "참고사항")
            CheckBoxCellADD(31, 3, "외래상병")
            CheckBoxCellADD(31, 4, "외래진료실별")
            AddSpan(31, 5, True, 1)

            .Cells.Get(32, 0).Value = "진료실조회명칭순" + vbCrLf +
                                      "    1. 묶음   → Y" + vbCrLf +
                                      "    2. 약수가 → Y" + vbCrLf +
                                      "    3. 전체묶음에서 진료실별묶음조회안함 → Y"
            CheckBoxCellADD(32, 1, "묶음")
            CheckBoxCellADD(32, 2, "약수가")
            CheckBoxCellADD(32, 3, "진료실별 묶음")
            AddSpan(32, 4, True, 1)

            ' Nine items: columns 2 and 6 share one three-code option set ("Y", "A", "N"), and the
            ' rest are check boxes. The span starts at column 10.
            .Cells.Get(33, 0).Value = "대기자관련 설정" + vbCrLf +
                                      "    1. 재저장보류X          → Y" + vbCrLf +
                                      "    2. 내원저장수납         → Y" + vbCrLf +
                                      "    3. 내원저장출력         → Y" + vbCrLf +
                                      "    4. 재저장출력X          → Y" + vbCrLf +
                                      "    5. 재저장원내출력       → Y" + vbCrLf +
                                      "    6. 재저장수납           → Y" + vbCrLf +
                                      "    7. 대기자포커스이동안함 → Y" + vbCrLf +
                                      "    8. 대기자 접수시간순(지원실완료적용안함)         → Y" + vbCrLf +
                                      "    9. 수납대기금액이 존재할 경우 해당 수납금액 표기 → Y"
            RowHeightFit(33)

            CheckBoxCellADD(33, 1, "재저장보류")
            ComboBoxCellADD(33, 2, New String() {"Y.   메세지", "A.   메세지없음", "N.   설정안함"}, New String() {"Y", "A", "N"}, 200)
            CheckBoxCellADD(33, 3, "내원저장출력")
            CheckBoxCellADD(33, 4, "재저장출력")
            CheckBoxCellADD(33, 5, "재저장원내")
            ComboBoxCellADD(33, 6, New String() {"Y.   메세지", "A.   메세지없음", "N.   설정안함"}, New String() {"Y", "A", "N"}, 200)
            CheckBoxCellADD(33, 7, "대기자포커스")
            CheckBoxCellADD(33, 8, "접수시간순")
            CheckBoxCellADD(33, 9, "수납금액표기")
            AddSpan(33, 10, True, 1)

            .Cells.Get(34, 0).Value = "의료급여 투석정액 사용안함 → Y"
            CheckBoxCellADD(34, 1, "투석정액")
            AddSpan(34, 2, True, 1)

            .Cells.Get(35, 0).Value = "    1. 진료내역 저장시 상병체크여부 → Y" + vbCrLf +
                                      "    2. 의급 상병 체크               → N"
            CheckBoxCellADD(35, 1, "상병체크")
            CheckBoxCellADD(35, 2, "의급체크")
            AddSpan(35, 3, True, 1)

            .Cells.Get(36, 0).Value = "이전상병 추가여부" + vbCrLf +
                                      "    1. 외래 → Y" + vbCrLf +
                                      "    2. 입원 → Y"
            CheckBoxCellADD(36, 1, "외래")
            CheckBoxCellADD(36, 2, "입원")
            AddSpan(36, 3, True, 1)

            .Cells.Get(37, 0).Value = "EMR서식" + vbCrLf +
                                      "    1. 사용여부                       → Y" + vbCrLf +
                                      "    2. 서식파일 데이터베이스 저장안함 → Y"
            CheckBoxCellADD(37, 1, "사용")
            CheckBoxCellADD(37, 2, "DB저장안함")
            AddSpan(37, 4, True, 1)

            ' The label lists three combinations in order 1, 2, 3, and the combo stores those same
            ' digits.
            .Cells.Get(38, 0).Value = "수납+처방전+영수,수납+처방전,수납 (1, 2, 3)"
            ComboBoxCellADD(38, 1, New String() {"1.   수납+처방전+영수", "2.   수납+처방전", "3.   수납"}, New String() {"1", "2", "3"}, 200)
            AddSpan(38, 2, True, 1)

            ' The widest row: twelve items fill columns 1–12, so no span call follows it, because
            ' no column is left past 12.
            .Cells.Get(39, 0).Value = "원외처방전" + vbCrLf +
                                      "    1. 출력여부           → Y" + vbCrLf +
                                      "    2. 폼지               → 1" + vbCrLf +
                                      "    3. 상병               → Y" + vbCrLf +
                                      "    4. 매수               → 1" + vbCrLf +
                                      "    5. 원내주사           → N" + vbCrLf +
                                      "    6. 보관용출력함       → N" + vbCrLf +
                                      "    7. 요양정보출력안함  " + vbCrLf +
                                      "    8. 바코드출력         → Y" + vbCrLf +
                                      "    9. 바코드사용업체     → 1" + vbCrLf +
                                      "    10.전자처방전사용여부 → Y" + vbCrLf +
                                      "    11.전자처방전업체     → 1" + vbCrLf +
                                      "    12.병원소재지출력     → Y"
            ' The Tag carries a legend of form codes alongside the cell. The grid does not draw a
            ' Tag itself, so it reaches the user only through code that reads it.
            .Cells.Get(39, 0).Tag = " " + vbCrLf +
                                      " 1/D/8/A/F:A4폼지    B:도트낱장" + vbCrLf +
                                      " 2:무폼              C:한국의원" + vbCrLf +
                                      " 3/6:도트            E:BIT" + vbCrLf +
                                      " 4:전능스풀          G:전능도트spool" + vbCrLf +
                                      " 5:전능도트          H:A4폼지(2019)" + vbCrLf +
                                      " 7:성모스풀          I:A4무폼(2019)" + vbCrLf +
                                      " 9:도트Spoll         J:도트(2019)" + vbCrLf +
                                      "                     K.도트(2019-Spool)"
            RowHeightFit(39)

            CheckBoxCellADD(39, 1, "출력")
            ' Nineteen entries with codes "1"–"9" and "A"–"J". Several texts repeat under
            ' different codes, so choices must be compared by the stored code, not by the
            ' displayed text.
            ComboBoxCellADD(39, 2, New String() {"1.   A4폼지",
                                                 "2.   A4무폼",
                                                 "3.   도트",
                                                 "4.   전능스풀",
                                                 "5.   전능도트",
                                                 "6.   도트",
                                                 "7.   성모스풀",
                                                 "8.   A4폼지",
                                                 "9.   도트스풀",
                                                 "A.   A4폼지",
                                                 "B.   도트낱장",
                                                 "C.   한국의원",
                                                 "D.   A4폼지",
                                                 "E.   BIT",
                                                 "F.   A4폼지",
                                                 "G.   전능도트스풀",
                                                 "H.   A4폼지(2019)",
                                                 "I.   A4무폼(2019)",
                                                 "J.   도트(2019)"},
                                                  New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J"}, 200)
            ' Columns 3, 4, 7, 9 and 11 are combos and the rest are check boxes, matching the
            ' label's list where items such as copy count and provider take a choice instead of a
            ' yes/no.
            ComboBoxCellADD(39, 3, New String() {"Y.   예", "F.   예(주상병만)", "N.   아니오"}, New String() {"Y", "F", "N"}, 100)
            ComboBoxCellADD(39, 4, New String() {"1.   1매", "2.   2매", "3.   3매", "4.   4매"}, New String() {"1", "2", "3", "4"}, 100)
            CheckBoxCellADD(39, 5, "원내주사")
            CheckBoxCellADD(39, 6, "보관용 출력")
            ComboBoxCellADD(39, 7, New String() {"Y.   출력안함", "M.   의사정보만출력"}, New String() {"Y", "M"}, 100)
            CheckBoxCellADD(39, 8, "바코드출력")
            ComboBoxCellADD(39, 9, New String() {"1.   EDB", "2.   KT", "3.   4C Gate"}, New String() {"1", "2", "3"}, 100)
            CheckBoxCellADD(39, 10, "전자처방전")
            ComboBoxCellADD(39, 11, New String() {"1.   SKT", "2.   KT"}, New String() {"1", "2"}, 100)
            CheckBoxCellADD(39, 12, "병원소재지출력")

            ' Single value whose label gives a two-digit sample; no editor type is set.
            .Cells.Get(40, 0).Value = "원외처방전 교부기간  → 03"
            AddSpan(40, 1, False, 1)

            ' Rows 41 through 50 are ten single-value rows with numbered labels and one value each
            ' in column 1.
            .Cells.Get(41, 0).Value = "기초검사1"
            AddSpan(41, 1, False, 1)
            .Cells.Get(42, 0).Value = "기초검사2"
            AddSpan(42, 1, False, 1)
            .Cells.Get(43, 0).Value = "기초검사3"
            AddSpan(43, 1, False, 1)
            .Cells.Get(44, 0).Value = "기초검사4"
            AddSpan(44, 1, False, 1)
            .Cells.Get(45, 0).Value = "기초검사5"
            AddSpan(45, 1, False, 1)
            .Cells.Get(46, 0).Value = "기초검사6"
            AddSpan(46, 1, False, 1)
            .Cells.Get(47, 0).Value = "기초검사7"
            AddSpan(47, 1, False, 1)
            .Cells.Get(48, 0).Value = "기초검사8"
            AddSpan(48, 1, False, 1)
            .Cells.Get(49, 0).Value = "기초검사9"
            AddSpan(49, 1, False, 1)
            .Cells.Get(50, 0).Value = "기초검사10"
            AddSpan(50, 1, False, 1)

            .Cells.Get(51, 0).Value = "소아일투여자동계산(몸무게) → 1"
            AddSpan(51, 1, False, 1)

            .Cells.Get(52, 0).Value = "통원종료일사용여부(산재) → Y"
            CheckBoxCellADD(52, 1, "사용")
            AddSpan(52, 2, True, 1)

            ' Four sub-values go in columns 1–4 with no editors, and the span starts at column 5.
            ' Row 59 repeats this layout for a second set of the same four items.
            .Cells.Get(53, 0).Value = "자보수기료" + vbCrLf +
                                      "    1. 피하입원 → 02" + vbCrLf +
                                      "    2. 피하외래 → 01" + vbCrLf +
                                      "    3. 정맥입원 → 01" + vbCrLf +
                                      "    4. 정맥외래 → 01"
            AddSpan(53, 5, True, 1)

            .Cells.Get(54, 0).Value = "방사선체감안함 → Y"
            CheckBoxCellADD(54, 1, "체감X")
            AddSpan(54, 2, True, 1)

            .Cells.Get(55, 0).Value = "과거력" + vbCrLf +
                                      "    1. 전체표시여부(입원,외래) → Y" + vbCrLf +
                                      "    2. 사업자전체              → Y" + vbCrLf +
                                      "    3. 현재일자이후표시여부    → Y"
            CheckBoxCellADD(55, 1, "전체")
            CheckBoxCellADD(55, 2, "사업자")
            CheckBoxCellADD(55, 3, "현재일자이후")
            AddSpan(55, 4, True, 1)

            ' Column 2 (maximum days) gets no editor while column 3 (start date) gets a text cell.
            ' Check boxes sit in columns 1 and 4, and the span starts at column 5.
            .Cells.Get(56, 0).Value = "입원 반복처방" + vbCrLf +
                                      "    1. 사용여부      → Y" + vbCrLf +
                                      "    2. 최대일수      → 31" + vbCrLf +
                                      "    3. 적용일자      → 19950101" + vbCrLf +
                                      "    4. 공휴가산 사용 → Y"
            CheckBoxCellADD(56, 1, "사용")
            TextBoxCellADD(56, 3, False, False, String.Empty, 1)
            CheckBoxCellADD(56, 4, "사용")
            AddSpan(56, 5, True, 1)

            ' The span starts at column 2, so only column 1 is free for the single time value.
            .Cells.Get(57, 0).Value = "병원 개문(Open)시각-의원만해당 → 08:30 "
            AddSpan(57, 2, True, 1)

            .Cells.Get(58, 0).Value = "접수실 예약환자 자동접수 사용안함 → Y "
            CheckBoxCellADD(58, 1, "사용안함")
            AddSpan(58, 2, True, 1)

            .Cells.Get(59, 0).Value = "보험수기료" + vbCrLf +
                                      "    1. 피하입원 → 02" + vbCrLf +
                                      "    2. 피하외래 → 01" + vbCrLf +
                                      "    3. 정맥입원 → 01" + vbCrLf +
                                      "    4. 정맥외래 → 01"
            AddSpan(59, 5, True, 1)

            ' Rows 60 to 65 follow one layout: a label and a check box in column 1 (row 64 has a
            ' second in column 2), then a span one column past the last box.
            .Cells.Get(60, 0).Value = "지원실(약국) 사용여부(Y/N)"
            CheckBoxCellADD(60, 1, "약국")
            AddSpan(60, 2, True, 1)

            .Cells.Get(61, 0).Value = "지원실(주사실) 사용여부(Y/N)"
            CheckBoxCellADD(61, 1, "주사실")
            AddSpan(61, 2, True, 1)

            .Cells.Get(62, 0).Value = "지원실(검사실) 사용여부(Y/N)"
            CheckBoxCellADD(62, 1, "검사실")
            AddSpan(62, 2, True, 1)

            .Cells.Get(63, 0).Value = "지원실(물리치료실) 사용여부(Y/N)"
            CheckBoxCellADD(63, 1, "물리치료실")
            AddSpan(63, 2, True, 1)

            .Cells.Get(64, 0).Value = "1. 지원실(방사선실) 사용여부(Y/N)  2. 방사선접수 사용여부(Y/N)"
            CheckBoxCellADD(64, 1, "방사선실")
            CheckBoxCellADD(64, 2, "방사선접수")
            AddSpan(64, 3, True, 1)

            .Cells.Get(65, 0).Value = "지원실(방사선판독실) 사용여부(Y/N) "
            CheckBoxCellADD(65, 1, "방사선판독실")
            AddSpan(65, 2, True, 1)

            ' The label names three letters, and the combo stores exactly those three, "Y", "N"
            ' and "M".
            .Cells.Get(66, 0).Value = "XRAY번호를 차트번호로 자동부여여부(Y/N/M) "
            ComboBoxCellADD(66, 1, New String() {"Y.   자동생성", "N.   사용안함", "M.   별도생성"}, New String() {"Y", "N", "M"}, 100)
            AddSpan(66, 2, True, 1)

            .Cells.Get(67, 0).Value = "진료실에서 지원데이타삭제시 체크여부(Y/N)" + vbCrLf +
                                      "    1. 지원실 전체 삭제 체크 " + vbCrLf +
                                      "    2. (1번 사용 시) 일반약 삭제 체크 제외"
            CheckBoxCellADD(67, 1, "삭제 체크")
            CheckBoxCellADD(67, 2, "일반약 제외")
            AddSpan(67, 3, True, 1)

            .Cells.Get(68, 0).Value = "지원실(한방침구실) 사용여부 "
            CheckBoxCellADD(68, 1, "한방침구실")
            AddSpan(68, 2, True, 1)

            .Cells.Get(69, 0).Value = "방사선실 판독실전송체크"
            ComboBoxCellADD(69, 1, New String() {"0.   안보임",
                                                 "1.   보이고 체크",
                                                 "2.   보이고 체크안됨"},
                                                New String() {"0", "1", "2"}, 100)
            AddSpan(69, 2, True, 1)

            ' Item 2 is a directory name with no editor, so column 2 stays untyped and the span
            ' starts at column 3.
            .Cells.Get(70, 0).Value = "처방전서명" + vbCrLf +
                                      "    1. 사용여부(Y/N)" + vbCrLf +
                                      "    2. 서명저장디렉토리 → Sign"
            CheckBoxCellADD(70, 1, "처방전 서명")
            AddSpan(70, 3, True, 1)

            .Cells.Get(71, 0).Value = "산재 " + vbCrLf +
                                      "    1. 의약품관리료 일자별산정여부        → Y" + vbCrLf +
                                      "    2. 입원조제료(약사가없는경우)산정안함 → Y"
            CheckBoxCellADD(71, 1, "일자별산정")
            CheckBoxCellADD(71, 2, "입원조제료")
            AddSpan(71, 3, True, 1)

            ' The first option stores an empty code and the second stores "1".
            .Cells.Get(72, 0).Value = "진료기록부초진일자"
            ComboBoxCellADD(72, 1, New String() {"     최종적용일자", "1.   최초내원일자"}, New String() {"", "1"}, 100)
            AddSpan(72, 2, True, 1)

            AddSpan(73, 1, True, 1)

            .Cells.Get(74, 0).Value = "영수증" + vbCrLf +
                                      "    1. 요양기관정보출력안함(Y/N)" + vbCrLf +
                                      "    2. 보관용출력안함(Y/N)"
            CheckBoxCellADD(74, 1, "요양정보X")
            CheckBoxCellADD(74, 2, "보관용X")
            AddSpan(74, 3, True, 1)

            .Cells.Get(75, 0).Value = "진료실 증상입력시 한글셋팅여부(Y/N)"
            CheckBoxCellADD(75, 1, "한글세팅")
            AddSpan(75, 2, True, 1)

            .Cells.Get(76, 0).Value = "재고관리 사용" + vbCrLf +
                                      "    1. 양방 → Y" + vbCrLf +
                                      "    2. 한방 → Y"
            CheckBoxCellADD(76, 1, "양방")
            CheckBoxCellADD(76, 2, "한방")
            AddSpan(76, 3, True, 1)

            .Cells.Get(77, 0).Value = "처방내역에 증상입력 → Y"
            ComboBoxCellADD(77, 1, New String() {"Y.   사용안함", "J.   증상 진료내역에 저장", "N.   사용함"}, New String() {"Y", "J", "N"}, 100)
            AddSpan(77, 2, True, 1)

            ' Rows 78 and 79 are an ID and password pair. Only the password row gets a text cell,
            ' and both use the single-value pattern on column 1.
            .Cells.Get(78, 0).Value = "국민건강보험공단 ID "
            AddSpan(78, 1, False, 1)

            .Cells.Get(79, 0).Value = "국민건강보험공단 PASSWORD"
            TextBoxCellADD(79, 1, False, False, "*", 1)
            AddSpan(79, 1, False, 1)

            .Cells.Get(80, 0).Value = "심평원 DUR" + vbCrLf +
                                      "    1. 사용안함                               → Y" + vbCrLf +
                                      "    2. 입원점검사유(A:정보제공) 제외 사용여부 → Y" + vbCrLf +
                                      "    3. ★테스트여부                           → Y" + vbCrLf +
                                      "    4. 표준결과창사용여부                     → Y" + vbCrLf +
                                      "    5. PRN점검 포함                           → N"
            CheckBoxCellADD(80, 1, "사용안함")
            CheckBoxCellADD(80, 2, "입원점검제외")
            CheckBoxCellADD(80, 3, "테스트")
            CheckBoxCellADD(80, 4, "표준창사용")
            CheckBoxCellADD(80, 5, "PRN점검")
            AddSpan(80, 6, True, 1)

            .Cells.Get(81, 0).Value = "입원총투일괄적용 → Y"
            ComboBoxCellADD(81, 1, New String() {"Y.   주사,물리치료,식대,처치", "A.   모든항목"}, New String() {"Y", "A"}, 100)
            AddSpan(81, 2, True, 1)

            ' Rows 82 to 85 hold server address, database, user and password, one value each in
            ' column 1. Rows 82, 84 and 85 pass "*" to their text cells; row 83 sets no editor.
            .Cells.Get(82, 0).Value = "melnono SERVER IP"
            TextBoxCellADD(82, 1, False, False, "*", 1)
            AddSpan(82, 1, False, 1)

            .Cells.Get(83, 0).Value = "melnono SERVER 기본데이터베이스"
            AddSpan(83, 1, False, 1)

            .Cells.Get(84, 0).Value = "melnono SERVER 사용자 ID"
            TextBoxCellADD(84, 1, False, False, "*", 1)
            AddSpan(84, 1, False, 1)

            .Cells.Get(85, 0).Value = "melnono SERVER 사용자 패스워드"
            TextBoxCellADD(85, 1, False, False, "*", 1)
            AddSpan(85, 1, False, 1)

            .Cells.Get(86, 0).Value = "상병중복체크 안함"
            CheckBoxCellADD(86, 1, "체크안함")
            AddSpan(86, 2, True, 1)

            AddSpan(87, 1, True, 1)

            .Cells.Get(88, 0).Value = "검사실" + vbCrLf +
                                      "    1. 채혈사용여부        → Y" + vbCrLf +
                                      "    2. 인터페이스 사용여부 → Y" + vbCrLf +
                                      "    3. 채혈시 장비접수     → Y"
            CheckBoxCellADD(88, 1, "채혈사용")
            CheckBoxCellADD(88, 2, "인터페이스")
            CheckBoxCellADD(88, 3, "채혈장비접수")
            AddSpan(88, 4, True, 1)

            .Cells.Get(89, 0).Value = "    1. 입원확인서 진단일/발병일 사용여부(Y/N)" + vbCrLf +
                                      "    2. 수술확인서 진단일/수술일 사용여부(Y/N)"
            CheckBoxCellADD(89, 1, "입원확인서")
            CheckBoxCellADD(89, 2, "수술확인서")
            AddSpan(89, 3, True, 1)

            .Cells.Get(90, 0).Value = "진료실 횟수반복여부(Y/N)"
            CheckBoxCellADD(90, 1, "횟수반복")
            AddSpan(90, 2, True, 1)

            .Cells.Get(91, 0).Value = "진료상병 영문명칭 사용여부(Y/N)"
            CheckBoxCellADD(91, 1, "영문사용")
            AddSpan(91, 2, True, 1)

            .Cells.Get(92, 0).Value = "진료대기 진료중 사용여부(Y/N)"
            CheckBoxCellADD(92, 1, "진료중 사용")
            AddSpan(92, 2, True, 1)

            .Cells.Get(93, 0).Value = "지원실(수술실) 사용여부(Y/N) "
            CheckBoxCellADD(93, 1, "수술실")
            AddSpan(93, 2, True, 1)

            .Cells.Get(94, 0).Value = "프로그램업데이트 방식 → 0-FTP  1-HTTP"
            ComboBoxCellADD(94, 1, New String() {"0.   FTP", "1.   HTTP"}, New String() {"0", "1"}, 100)
            AddSpan(94, 2, True, 1)

            ' Column 1 chooses one of three codes and column 2 takes a date as text, so the span
            ' starts at column 3.
            .Cells.Get(95, 0).Value = "양한방영수증통합여부 → T/H/N" + vbCrLf +
                                      "    1.통합여부" + vbCrLf +
                                      "    2.적용일자"
            ComboBoxCellADD(95, 1, New String() {"T.   양,한방통합", "H.   양방+한방+전체", "N.   양,한방 별도"}, New String() {"T", "H", "N"}, 100)
            TextBoxCellADD(95, 2, False, False, String.Empty, 1)
            AddSpan(95, 3, True, 1)

            .Cells.Get(96, 0).Value = "처치기록지입력시 오더적용(Y/N)"
            CheckBoxCellADD(96, 1, "오더적용")
            AddSpan(96, 2, True, 1)

            ' Rows 97 to 99 hold a version string and two dates. The labels show eight-digit
            ' dates, but no editor enforces that format.
            .Cells.Get(97, 0).Value = "현프로그램버전"
            AddSpan(97, 1, False, 1)

            .Cells.Get(98, 0).Value = "프로그램설치일자  → 20020101"
            AddSpan(98, 1, False, 1)

            .Cells.Get(99, 0).Value = "프로그램체크일자  → 20020101"
            AddSpan(99, 1, False, 1)

            ' Five items: the vendor code combo in column 1 and three flags in columns 2–4. The
            ' span starts at column 5.
            .Cells.Get(100, 0).Value = "현금영수증" + vbCrLf +
                                       "    1. 업체구분                             → 1" + vbCrLf +
                                       "    2. 현금영수증자동전송여부               → Y" + vbCrLf +
                                       "    3. 현금영수증기능사용안함               → N" + vbCrLf +
                                       "    4. 현금영수증기능사용시 영수증 출력여부 → Y"
            RowHeightFit(100)
            ComboBoxCellADD(100, 1, New String() {"1.   KT", "2.   KS-NET", "3.   금융결제원", "4.   KOCES", "5.   NicePayments"}, New String() {"1", "2", "3", "4", "5"}, 100)
            CheckBoxCellADD(100, 2, "자동전송")
            CheckBoxCellADD(100, 3, "사용안함")
            CheckBoxCellADD(100, 4, "영수증출력")
            AddSpan(100, 5, True, 1)

            .Cells.Get(101, 0).Value = "영수증출력" + vbCrLf +
                                       "    1. 미수금 출력   → Y" + vbCrLf +
                                       "    2. 할인금액 출력 → Y" + vbCrLf +
                                       "    3. 미수사유 출력 → Y" + vbCrLf +
                                       "    4. 할인사유 출력 → Y"
            CheckBoxCellADD(101, 1, "미수금")
            CheckBoxCellADD(101, 2, "할인금액")
            CheckBoxCellADD(101, 3, "미수사유")
            CheckBoxCellADD(101, 4, "할인사유")
            AddSpan(101, 5, True, 1)

            ' Rows 102 and 103 pair a cash-receipt value in column 1 with a card-receipt value in
            ' column 2. Neither gets an editor, and both span from column 3.
            .Cells.Get(102, 0).Value = "    1. 현금영수증IP" + vbCrLf +
                                       "    2. 카드영수증IP"
            AddSpan(102, 3, True, 1)

            .Cells.Get(103, 0).Value = "    1. 현금영수증 PORT" + vbCrLf +
                                       "    2. 카드영수증 PORT"
            AddSpan(103, 3, True, 1)

            ' Rows 104 to 109 are single-value rows for connection details and a stop flag, each
            ' on column 1 with the False span.
            .Cells.Get(104, 0).Value = "Pacs IP번호"
            AddSpan(104, 1, False, 1)

            .Cells.Get(105, 0).Value = "Pacs" + vbCrLf +
                                       "    1. 연결방식" + vbCrLf +
                                       "    2. ODBC명칭"
            AddSpan(105, 3, True, 1)

            .Cells.Get(106, 0).Value = "Pacs" + vbCrLf +
                                       "    1. ID" + vbCrLf +
                                       "    2. Password"
            AddSpan(106, 3, True, 1)

            .Cells.Get(107, 0).Value = "Pacs DataBase 명칭"
            AddSpan(107, 1, False, 1)

            .Cells.Get(108, 0).Value = "Pacs Demon 컴퓨터이름 "
            AddSpan(108, 1, False, 1)

            .Cells.Get(109, 0).Value = "프로그램 중지 여부"
            AddSpan(109, 1, False, 1)

            ' Items 1 and 3 get check boxes, while item 2 (the timing setting) leaves column 2
            ' without an editor. The span starts at column 4.
            .Cells.Get(110, 0).Value = "    1. 장기요양수가 적용여부" + vbCrLf +
                                       "    2. 의약품관리료 산정시점" + vbCrLf +
                                       "    3. 장기요양 진료정보 자동입력 기능 사용안함"
            CheckBoxCellADD(110, 1, "적용")
            CheckBoxCellADD(110, 3, "사용안함")
            AddSpan(110, 4, True, 1)

            .Cells.Get(111, 0).Value = "장기요양질병군 분류프로그램 경로(절대경로) → C:\LTC_DRG\"
            AddSpan(111, 1, False, 1)

            .Cells.Get(112, 0).Value = "동일차트 동시사용 체크 여부 → Y"
            CheckBoxCellADD(112, 1, "동시 사용")
            AddSpan(112, 2, True, 1)

            .Cells.Get(113, 0).Value = "진료실(병동) 지원실결과 출력시 컬러 출력 여부 → Y"
            CheckBoxCellADD(113, 1, "컬러출력")
            AddSpan(113, 2, True, 1)

            .Cells.Get(114, 0).Value = "진료실 계산내역 디스플레이여부 → Y"
            CheckBoxCellADD(114, 1, "Display")
            AddSpan(114, 2, True, 1)

            ' Column 1 chooses one of three codes and column 2 (maximum days) has no editor. The
            ' span starts at column 3.
            .Cells.Get(115, 0).Value = "외래(물리치료) 주단위처방" + vbCrLf +
                                       "          1. Y-물리치료만 적용, A-약,주사 외 모두 적용 → Y" + vbCrLf +
                                       "          2. 최대일수 → 07"
            ComboBoxCellADD(115, 1, New String() {"Y.   물리치료", "A.   약,주사 외 모두 적용", "N.   사용안함"}, New String() {"Y", "A", "N"}, 150)
            AddSpan(115, 3, True, 1)

            .Cells.Get(116, 0).Value = "약국 일괄출력 사용 안함 → Y"
            CheckBoxCellADD(116, 1, "사용안함")
            AddSpan(116, 2, True, 1)

            .Cells.Get(117, 0).Value = "    1. 초재진 30일체크 → Y" + vbCrLf +
                                       "    2. 의원급 묶음,약수가 상병 사용여부 (Y-묶음 S-약수가 A-묶음+약수가)  → N"
            CheckBoxCellADD(117, 1, "30일체크")
            ComboBoxCellADD(117, 2, New String() {"Y.   묶음", "S.   약수가", "A.   묶음+약수가", "N.   사용안함"}, New String() {"Y", "S", "A", "N"}, 100)
            AddSpan(117, 3, True, 1)

            .Cells.Get(118, 0).Value = "단위프로그램에서 타프로로그램 이동시 로그인 여부(Y:로그인,A:사용권한별,M:메인메뉴) → Y/N"
            ComboBoxCellADD(118, 1, New String() {"Y.   로그인", "A.   사용권한별", "M.   메인메뉴", "N.   사용안함"}, New String() {"Y", "A", "M", "N"}, 100)
            AddSpan(118, 2, True, 1)

            ' Item 4 is a computer name, so column 4 gets no editor while columns 1–3 get check
            ' boxes. The span starts at column 5.
            .Cells.Get(119, 0).Value = "보훈위탁지정병원설정" + vbCrLf +
                                       "    1. 지정병원 여부(Y/N)" + vbCrLf +
                                       "    2. 보훈위탁 보훈구분별 진료내역저장(Y/N) " + vbCrLf +
                                       "    3. 보훈위탁 진료내역확인시스템 적용여부(Y/N)" + vbCrLf +
                                       "    4. 보훈위탁 진료내역확인시스템 전송 컴퓨터이름 "
            CheckBoxCellADD(119, 1, "보훈지정병원")
            CheckBoxCellADD(119, 2, "진료내역저장")
            CheckBoxCellADD(119, 3, "시스템적용")
            AddSpan(119, 5, True, 1)

            .Cells.Get(120, 0).Value = "입원 지원실 처리완료 자료만 계산" + vbCrLf +
                                       "    1. 적용여부 → Y" + vbCrLf +
                                       "    2. 적용시점 → 20051101"
            CheckBoxCellADD(120, 1, "적용")
            AddSpan(120, 3, True, 1)

            .Cells.Get(121, 0).Value = "    1. 원외의약품 원내처방시 체크 여부 → Y" + vbCrLf +
                                       "    2. 의약품 최대 일투 체크 여부      → N"
            CheckBoxCellADD(121, 1, "원내처방체크")
            CheckBoxCellADD(121, 2, "최대일투체크")
            AddSpan(121, 3, True, 1)

            .Cells.Get(122, 0).Value = "재증명에서 상병코드 입력여부(Y/N)"
            CheckBoxCellADD(122, 1, "상병입력")
            AddSpan(122, 2, True, 1)

            .Cells.Get(123, 0).Value = "입원 횟수 포커스이동 여부(Y/N)"
            CheckBoxCellADD(123, 1, "포커스이동")
            AddSpan(123, 2, True, 1)

            .Cells.Get(124, 0).Value = "공지사항 서버(컴퓨터이름)"
            AddSpan(124, 1, False, 1)

            .Cells.Get(125, 0).Value = "PACS-병원 ID"
            AddSpan(125, 1, False, 1)

            ' Six items: a flag, a single-entry vendor combo, an eight-way timing combo, a
            ' four-way exclusion combo and two flags. The span starts at column 7.
            .Cells.Get(126, 0).Value = "약국조제기" + vbCrLf +
                                       "    1. 사용여부               → Y" + vbCrLf +
                                       "    2. 업체구분               → 1" + vbCrLf +
                                       "    3. 전송시점               → 0" + vbCrLf +
                                       "    4. 시럽 향정 마약전송안함 → Y" + vbCrLf +
                                       "    5. 주사제 전송 설정       → N" + vbCrLf +
                                       "    6. 외용제 포함            → N"
            CheckBoxCellADD(126, 1, "사용")
            ComboBoxCellADD(126, 2, New String() {"1.   JVM"}, New String() {"1"}, 100)
            ComboBoxCellADD(126, 3, New String() {"0.   조회시전송(당일전송)",
                                                  "1.   출력시전송",
                                                  "2.   조회시전송(일괄전송)",
                                                  "3.   출력시전송(일자별)",
                                                  "4.   출력시(일괄+일자)",
                                                  "5.   저장시전송(일자별)",
                                                  "6.   저장시전송(일괄)",
                                                  "7.   저장시전송(일괄+일자)"},
                                                  New String() {"0", "1", "2", "3", "4", "5", "6", "7"}, 200)
            ComboBoxCellADD(126, 4, New String() {"Y.   시럽 향정 마약전송안함", "I.    시럽 전송안함", "H.   향정 마약 전송안함", "N.   모두전송"}, New String() {"Y", "I", "H", "N"}, 200)
            CheckBoxCellADD(126, 5, "사용")
            CheckBoxCellADD(126, 6, "사용")
            AddSpan(126, 7, True, 1)

            .Cells.Get(127, 0).Value = "입원으로 저장시 입퇴원등록 사용여부 → Y"
            CheckBoxCellADD(127, 1, "사용")
            AddSpan(127, 2, True, 1)

            .Cells.Get(128, 0).Value = "마취,처치수술료 심야시간 진료시간으로 처리여부 → Y"
            CheckBoxCellADD(128, 1, "진료시간")
            AddSpan(128, 2, True, 1)

            .Cells.Get(129, 0).Value = "입원료가산(내과,신경과,정신과)방법 → 0"
            ComboBoxCellADD(129, 1, New String() {"0.   진료과목", "1.   입퇴원과목", "2.   주상병과목"}, New String() {"0", "1", "2"}, 200)
            AddSpan(129, 2, True, 1)

            .Cells.Get(130, 0).Value = "정신과 정액 처리 방법 → 0"
            ComboBoxCellADD(130, 1, New String() {"0.   진료과목", "1.   입퇴원과목/일자별상병과목", "2.   주상병과목"}, New String() {"0", "1", "2"}, 400)
            AddSpan(130, 2, True, 1)

            ' The label states the service address for reference; the value itself goes into
            ' column 1 with no editor type set.
            .Cells.Get(131, 0).Value = "건강보험공단 자격조회 서버(http://api.nhic.or.kr:1443/services/nhic?WSDL)"
            AddSpan(131, 1, False, 1)

            .Cells.Get(132, 0).Value = "완화의료수가" + vbCrLf +
                                       "    1. 적용여부               → Y" + vbCrLf +
                                       "    2. 의약품관리료적용시점   → 20091227" + vbCrLf +
                                       "    3. 가정형완화의료적용여부 → Y"
            CheckBoxCellADD(132, 1, "적용")
            TextBoxCellADD(132, 2, False, False, String.Empty, 1)
            CheckBoxCellADD(132, 3, "적용")
            AddSpan(132, 4, True, 1)

            .Cells.Get(133, 0).Value = "방사선 판독료 산정안함 → Y"
            CheckBoxCellADD(133, 1, "산정안함")
            AddSpan(133, 2, True, 1)

            ' Rows 134, 138 and 140 are blank spacers handled like row 4.
            AddSpan(134, 1, True, 1)
            .Cells.Get(135, 0).Value = "물리치료실 진행 사용여부 → Y"
            CheckBoxCellADD(135, 1, "진행사용")
            AddSpan(135, 2, True, 1)

            .Cells.Get(136, 0).Value = "병동등록 일자별 입력여부 → Y"
            CheckBoxCellADD(136, 1, "일자별입력")
            AddSpan(136, 2, True, 1)

            .Cells.Get(137, 0).Value = "의원급 마감시간 구분 사용여부 → Y"
            CheckBoxCellADD(137, 1, "마감구분사용")
            AddSpan(137, 2, True, 1)

            AddSpan(138, 1, True, 1)
            .Cells.Get(139, 0).Value = "지원실 세부부서 사용여부" + vbCrLf +
                                       "    1. 사용여부             → Y" + vbCrLf +
                                       "    2. 검사실 세부부서 고정 → N"
            ComboBoxCellADD(139, 1, New String() {"Y.   사용", "S.   사용안함"}, New String() {"Y", "S"}, 200)
            CheckBoxCellADD(139, 2, "고정")
            AddSpan(139, 3, True, 1)

            AddSpan(140, 1, True, 1)
            .Cells.Get(141, 0).Value = "심평원DUR관련" + vbCrLf +
                                       "    1. 적용구분       → 1" + vbCrLf +
                                       "    2. 상병코드전송함 → Y "
            ComboBoxCellADD(141, 1, New String() {"1.   DUR BROKER", "2.   COM"}, New String() {"1", "2"}, 200)
            CheckBoxCellADD(141, 2, "상병전송")
            AddSpan(141, 3, True, 1)

            .Cells.Get(142, 0).Value = "외래 지원실 처리완료 자료만 계산" + vbCrLf +
                                       "    1. 적용(청구만) → Y" + vbCrLf +
                                       "    2. 적용시점     → 20051101"
            CheckBoxCellADD(142, 1, "적용(청구만)")
            AddSpan(142, 3, True, 1)

            .Cells.Get(143, 0).Value = "PACS Viewer 프로그램경로"
            AddSpan(143, 1, False, 1)

            .Cells.Get(144, 0).Value = "타 고객정보 프로그램 사용여부"
            CheckBoxCellADD(144, 1, "적용(청구만)")
            AddSpan(144, 2, True, 1)

            ' The Tag holds sample address and port values. Two text cells take the IP and port,
            ' and the False span starts on column 2, the last value column.
            .Cells.Get(145, 0).Value = "타 고객정보 프로그램 서버 IP, Port"
            .Cells.Get(145, 0).Tag = " " + vbCrLf +
                                     " 로컬 IP=127.0.0.1" + vbCrLf +
                                     " 수신포트:9340" + vbCrLf +
                                     " 송신포트15001, 15002"
            TextBoxCellADD(145, 1, False, False, String.Empty, 1)
            TextBoxCellADD(145, 2, False, False, String.Empty, 1)
            AddSpan(145, 2, False, 1)

            .Cells.Get(146, 0).Value = "타 고객정보 프로그램 DB명"
            TextBoxCellADD(146, 1, False, False, String.Empty, 1)
            AddSpan(146, 1, False, 1)

            .Cells.Get(147, 0).Value = "타 고객정보 프로그램 ID, PASS"
            TextBoxCellADD(147, 1, False, False, String.Empty, 1)
            TextBoxCellADD(147, 2, False, False, String.Empty, 1)
            AddSpan(147, 2, False, 1)

            .Cells.Get(148, 0).Value = "★PACS Viewer 서버 IP"
            TextBoxCellADD(148, 1, False, False, String.Empty, 1)
            AddSpan(148, 2, True, 1)

            ' Three items: a flag, a date text and a two-way repeat combo. The span starts at
            ' column 4.
            .Cells.Get(149, 0).Value = "식대처방" + vbCrLf +
                                       "    1. 입력안함 → Y" + vbCrLf +
                                       "    2. 적용일자 → 20081201" + vbCrLf +
                                       "    3. 반복구분(0-최종식이, 1-이전일자) → 0"
            CheckBoxCellADD(149, 1, "적용(청구만)")
            TextBoxCellADD(149, 2, False, False, String.Empty, 1)
            ComboBoxCellADD(149, 3, New String() {"0.   최종식이", "1.   이전일자"}, New String() {"0", "1"}, 100)
            AddSpan(149, 4, True, 1)

            ' Seven items, but only columns 1, 3, 5, 6 and 7 get check boxes. Columns 2 and 4,
            ' which hold dates, stay untyped, and the span starts at column 8.
            .Cells.Get(150, 0).Value = "병동Acting" + vbCrLf +
                                       "    1. 사용여부" + vbCrLf +
                                       "    2. 적용일자 → 20100709" + vbCrLf +
                                       "    3. 입원(약+주사)ACTING시만 계산사용여부" + vbCrLf +
                                       "    4. 적용일자 → 20100709" + vbCrLf +
                                       "    5. PICKUP시만 지원실전송(Y/N)" + vbCrLf +
                                       "    6. 병동 Pickup후 DC보기 기능 사용안함" + vbCrLf +
                                       "    7. 액팅시 변경 또는 삭제 가능하도록 설정"
            RowHeightFit(150)
            CheckBoxCellADD(150, 1, "Acting")
            CheckBoxCellADD(150, 3, "Acting시계산")
            CheckBoxCellADD(150, 5, "Pickup전송")
            CheckBoxCellADD(150, 6, "사용안함")
            CheckBoxCellADD(150, 6, "사용안함")
            CheckBoxCellADD(150, 7, "설정")
            AddSpan(150, 8, True, 1)

            .Cells.Get(151, 0).Value = "상급병실료" + vbCrLf +
                                       "    1. 자동산정여부 → Y" + vbCrLf +
                                       "    2. 적용일자 → 20081201"
            CheckBoxCellADD(151, 1, "자동산정")
            AddSpan(151, 3, True, 1)

            .Cells.Get(152, 0).Value = "예방접종등록" + vbCrLf +
                                       "    1. 사용여부 → Y" + vbCrLf +
                                       "    2. ID       → id" + vbCrLf +
                                       "    3. Pw       → pw" + vbCrLf +
                                       "    4. 테스트"
            CheckBoxCellADD(152, 1, "사용")
            CheckBoxCellADD(152, 4, "테스트")
            AddSpan(152, 5, True, 1)

            ' Rows 153 through 156 are blank spacers.
            AddSpan(153, 1, True, 1)

            AddSpan(154, 1, True, 1)

            AddSpan(155, 1, True, 1)

            AddSpan(156, 1, True, 1)

            ' Item 3 (a store number) gets no editor, so column 3 stays untyped while the span
            ' starts at column 4.
            .Cells.Get(157, 0).Value = "SMS" + vbCrLf +
                                      "    1. 업체구분(1:데이콤,2:ITI&T)" + vbCrLf +
                                      "    2. SMS전송여부" + vbCrLf +
                                      "    3. 가맹점번호"
            ComboBoxCellADD(157, 1, New String() {"1.   데이콤", "2.   ITI&T"}, New String() {"1", "2"}, 100)
            CheckBoxCellADD(157, 2, "SMS전송")
            AddSpan(157, 4, True, 1)

            .Cells.Get(158, 0).Value = "ITI&T SMS" + vbCrLf +
                                       "    1. 서버 IP" + vbCrLf +
                                       "    2. Port"
            TextBoxCellADD(158, 1, False, False, "*", 1)
            TextBoxCellADD(158, 2, False, False, "*", 1)
            AddSpan(158, 3, True, 1)

            .Cells.Get(159, 0).Value = "ITI&T SMS DB Name"
            AddSpan(159, 1, False, 1)

            ' Column 1 (ID) gets no editor while column 2 (password) gets a text cell with "*".
            ' The span starts at column 3.
            .Cells.Get(160, 0).Value = "ITI&T SMS" + vbCrLf +
                                      "    1. ID" + vbCrLf +
                                      "    2. PW"
            TextBoxCellADD(160, 2, False, False, "*", 1)
            AddSpan(160, 3, True, 1)

            .Cells.Get(161, 0).Value = "ITI&T SMS  URL"
            AddSpan(161, 1, False, 1)

            .Cells.Get(162, 0).Value = "주민번호 * 표기" + vbCrLf +
                                       "    1. 처방전           → Y" + vbCrLf +
                                       "    2. 진료비납입확인서 → Y"
            CheckBoxCellADD(162, 1, "처방전")
            CheckBoxCellADD(162, 2, "진료비납입")
            AddSpan(162, 3, True, 1)

            ' Column 2 holds the year with no editor. The combo's third entry displays just "N.",
            ' which stores "N".
            .Cells.Get(163, 0).Value = "본인부담상한제" + vbCrLf +
                                       "    1. 적용여부 → Y/N/P" + vbCrLf +
                                       "    2. 적용년 → 2010"
            ComboBoxCellADD(163, 1, New String() {"Y.   적용안함", "P.   개인별상한제", "N."}, New String() {"Y", "P", "N"}, 200)
            AddSpan(163, 3, True, 1)

            .Cells.Get(164, 0).Value = "진료실 사용자아이디기준(경과,의사지시기록,제증명) 적용안함(Y/N)"
            CheckBoxCellADD(164, 1, "적용안함")
            AddSpan(164, 2, True, 1)

            .Cells.Get(165, 0).Value = "타이틀색변경" + vbCrLf +
                                       "    1. 사용여부  → Y" + vbCrLf +
                                       "    2. Skin Type → 0"
            RowHeightFit(165)
            CheckBoxCellADD(165, 1, "사용")
            ' Fourteen entries with codes "0" to "13". The two-digit codes only line up with the
            ' single-digit ones when compared as strings exactly as written.
            ComboBoxCellADD(165, 2, New String() {"0.   Office2007Blue",
                                                  "1.   Office2007Silver",
                                                  "2.   Office2007Black",
                                                  "3.   Office2007VistaGlass",
                                                  "4.   Office2010Silver",
                                                  "5.   Office2010Blue",
                                                  "6.   Office2010Black",
                                                  "7.   Windows7Blue",
                                                  "8.   VisualStudio2010Blue",
                                                  "9.   Office2013",
                                                  "10.  VisualStudio2012Light",
                                                  "11.  VisualStudio2012Dark",
                                                  "12.  OfficeMobile2014",
                                                  "13.  Office2016"}, New String() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13"}, 250)
            AddSpan(165, 3, True, 1)

            AddSpan(166, 1, True, 1)

            ' Five support rooms map to check boxes in columns 1–5, and the span starts at column
            ' 6.
            .Cells.Get(167, 0).Value = "지원실 EMR사인(공인인증) 사용여부" + vbCrLf +
                                       "    1. 물리치료실   → Y" + vbCrLf +
                                       "    2. 주사실       → Y" + vbCrLf +
                                       "    3. 검사실       → Y" + vbCrLf +
                                       "    4. 방사선실     → Y" + vbCrLf +
                                       "    5. 방사선판독실 → Y"
            RowHeightFit(167)
            CheckBoxCellADD(167, 1, "물리치료실")
            CheckBoxCellADD(167, 2, "주사실")
            CheckBoxCellADD(167, 3, "검사실")
            CheckBoxCellADD(167, 4, "방사선실")
            CheckBoxCellADD(167, 5, "방사선판독실")
            AddSpan(167, 6, True, 1)

            .Cells.Get(168, 0).Value = "카드 VAN 업체 구분"
            ComboBoxCellADD(168, 1, New String() {"1.   KS-NET",
                                                  "2.   금융결제원",
                                                  "3.   KOCES(5500)",
                                                  "4.   KOCES(5700)",
                                                  "5.   NicePayments"},
                                                  New String() {"1", "2", "3", "4", "5"}, 200)
            AddSpan(168, 2, True, 1)

            .Cells.Get(169, 0).Value = "소모품 신청 사용여부 "
            CheckBoxCellADD(169, 1, "신청")
            AddSpan(169, 2, True, 1)

            ' Three stored codes: "Y", "H" and "N". The arrow in the label shows "H".
            .Cells.Get(170, 0).Value = "인적사항 관련 암호화 → H"
            ComboBoxCellADD(170, 1, New String() {"Y.   암호화", "H.   심평원암호화", "N.   암호화 안함"}, New String() {"Y", "H", "N"}, 100)
            AddSpan(170, 2, True, 1)

            .Cells.Get(171, 0).Value = "한방투약기록지 시술료 포함여부 → Y"
            CheckBoxCellADD(171, 1, "시술료포함")
            AddSpan(171, 2, True, 1)

            ' The label begins with a line break, so its first visible line is item 1.
            .Cells.Get(172, 0).Value = vbCrLf +
                                        "    1. 비급여로 등록된 약수가 급여처리 가능 여부 → Y" + vbCrLf +
                                        "    2. 삭제코드 체크 안함 → Y"
            RowHeightFit(172)
            CheckBoxCellADD(172, 1, "급여처리 가능")
            CheckBoxCellADD(172, 2, "삭제코드")
            AddSpan(172, 3, True, 1)

            .Cells.Get(173, 0).Value = "개인정보수집동의화면" + vbCrLf +
                                       "    1. 사용여부 → Y" + vbCrLf +
                                       "    2. 처리방식 → 0" + vbCrLf +
                                       "    3. 화면위치 → 0"
            CheckBoxCellADD(173, 1, "사용")
            ComboBoxCellADD(173, 2, New String() {"0.   출력", "1.   사인패드", "2.   타블렛"}, New String() {"0", "1", "2"}, 100)
            ComboBoxCellADD(173, 3, New String() {"0.   기본위치", "1.   듀얼모니터"}, New String() {"0", "1"}, 100)
            AddSpan(173, 4, True, 1)

            .Cells.Get(174, 0).Value = "입퇴원 메시지 전송"
            ComboBoxCellADD(174, 1, New String() {"0.   사용안함", "1.   전체"}, New String() {"0", "1"}, 100)
            AddSpan(174, 2, True, 1)

            .Cells.Get(175, 0).Value = "신진료 이미지 사용"
            CheckBoxCellADD(175, 1, "사용")
            AddSpan(175, 2, True, 1)

            .Cells.Get(176, 0).Value = "    1. 병원종류" + vbCrLf +
                                       "    2. 주요과목"
            ComboBoxCellADD(176, 1, New String() {"0.   설정안함", "1.   일반병원", "2.   요양병원", "3.   정신과병원", "4.   한방병원"}, New String() {"0", "1", "2", "3", "4"}, 200)
            ComboBoxCellADD(176, 2, New String() {"0.   설정안함", "1.   안과"}, New String() {"0", "1"}, 200)
            AddSpan(176, 3, True, 1)

            .Cells.Get(177, 0).Value = "정신과기록지" + vbCrLf +
                                    "    1. 집단치료 간호기록지 전송안함   → Y" + vbCrLf +
                                    "    2. 분석집단치료 의료급여 포함여부 → Y"
            CheckBoxCellADD(177, 1, "전송안함")
            CheckBoxCellADD(177, 2, "의료급여포함")
            AddSpan(177, 3, True, 1)

            .Cells.Get(178, 0).Value = "요양병원 적정성 평가 사용여부 → C/S/N"
            ComboBoxCellADD(178, 1, New String() {"C.   melnono", "S.   스마트실버", "N.   사용안함"}, New String() {"C", "S", "N"}, 100)
            AddSpan(178, 2, True, 1)

            .Cells.Get(179, 0).Value = "공인인증" + vbCrLf +
                                       "    1. 사용여부           → Y" + vbCrLf +
                                       "    2. 업체구분          " + vbCrLf +
                                       "    3. 적용시점           → 1" + vbCrLf +
                                       "    4. 예비1              → 0" + vbCrLf +
                                       "    5. 예비2              → 0" + vbCrLf +
                                       "    6. 공인인증데몬컴퓨터 → 컴퓨터이름"
            RowHeightFit(179)
            CheckBoxCellADD(179, 1, "사용")
            ComboBoxCellADD(179, 2, New String() {"1.   메디칼포럼", "2.   한국공인인증", "3.   한국전자인증(의원급)"}, New String() {"1", "2", "3"}, 200)
            ComboBoxCellADD(179, 3, New String() {"1.   저장시", "2.   로그인시", "3.   일괄적용"}, New String() {"1", "2", "3"}, 100)
            TextBoxCellADD(179, 4, False, False, String.Empty, 1)
            TextBoxCellADD(179, 5, False, False, String.Empty, 1)
            TextBoxCellADD(179, 6, False, False, String.Empty, 1)
            AddSpan(179, 7, True, 1)

            ' Rows 180, 181 and 187 to 192 carry three-line labels, one line per provider, yet
            ' each has a single value in column 1. The label tells the user which provider the
            ' value applies to.
            .Cells.Get(180, 0).Value = "공인인증관련설정-공인인증서버 IP" + vbCrLf +
                                       "    1. 메디칼포럼           → 192.168.0.100" + vbCrLf +
                                       "    2. 한국공인인증         → 192.168.0.100" + vbCrLf +
                                       "    3. 한국전자인증(의원급) → 해당없음"
            RowHeightFit(180)
            AddSpan(180, 1, False, 1)

            .Cells.Get(181, 0).Value = "공인인증관련설정-공인인증서버 Port" + vbCrLf +
                                       "    1. 메디컬포럼 → 7009" + vbCrLf +
                                       "    2. 한국공인인증 → 28443" + vbCrLf +
                                       "    3. 한국전자인증(의원급) → 해당없음"
            RowHeightFit(181)
            AddSpan(181, 1, False, 1)

            .Cells.Get(182, 0).Value = "약국 조제기록 관련 설정" + vbCrLf +
                                       "    1. 조제기록 사용(EMR인경우) → Y" + vbCrLf +
                                       "    2. 재고연동 안함            → Y "
            CheckBoxCellADD(182, 1, "조제기록사용")
            CheckBoxCellADD(182, 2, "재고연동 안함")
            AddSpan(182, 3, True, 1)

            .Cells.Get(183, 0).Value = "입원환자복약지도정보 사용여부(0-사용안함 1-Kims 2-DrugInfo) → 2"
            ComboBoxCellADD(183, 1, New String() {"0.   사용안함", "1.   Kims", "2.   DrugInfo"}, New String() {"0", "1", "2"}, 100)
            AddSpan(183, 2, True, 1)

            .Cells.Get(184, 0).Value = "약국 재고량 관련 구입내역 등록 사용 → Y"
            CheckBoxCellADD(184, 1, "사용")
            AddSpan(184, 2, True, 1)

            .Cells.Get(185, 0).Value = "의료기관 지역구분 값"
            ' The legend in the Tag lists the same seventeen two-digit codes the combo stores, in
            ' a two-column layout; the two lists have to be kept in step by hand.
            .Cells.Get(185, 0).Tag = vbCrLf +
                                     " 10-서울특별시       51-전라남도" + vbCrLf +
                                     " 20-강원도           52-전라북도" + vbCrLf +
                                     " 30-대전광역시       60-부산광역시" + vbCrLf +
                                     " 31-충청남도         61-경상남도" + vbCrLf +
                                     " 32-세종특별자치시   62-울산광역시" + vbCrLf +
                                     " 33-충청북도         63-제주특별자치도" + vbCrLf +
                                     " 40-인천광역시       70-대구광역시" + vbCrLf +
                                     " 41-경기도           71-경상북도" + vbCrLf +
                                     " 50-광주광역시"
            ComboBoxCellADD(185, 1, New String() {"10.   서울특별시",
                                                  "20.   강원도",
                                                  "30.   대전광역시",
                                                  "31.   충청남도",
                                                  "32.   세종특별자치시",
                                                  "33.   충청북도",
                                                  "40.   인천광역시",
                                                  "41.   경기도",
                                                  "50.   광주광역시",
                                                  "51.   전라남도",
                                                  "52.   전라북도",
                                                  "60.   부산광역시",
                                                  "61.   경상남도",
                                                  "62.   울산광역시",
                                                  "63.   제주특별자치도",
                                                  "70.   대구광여시",
                                                  "71.   경상북도"},
                                                  New String() {"10", "20", "30", "31", "32", "33", "40", "41", "50", "51", "52", "60", "61", "62", "63", "70", "71"}, 200)
            AddSpan(185, 2, True, 1)

            .Cells.Get(186, 0).Value = "입원환자(약정)수납 사용여부 → Y"
            CheckBoxCellADD(186, 1, "약정수납")
            AddSpan(186, 2, True, 1)

            .Cells.Get(187, 0).Value = "공인인증관련설정" + vbCrLf +
                                        "    1.메디칼포럼                                 → 해당없음" + vbCrLf +
                                        "    2.한국공인인증-공인인증서버 데이터베이스 DSN → smartcms" + vbCrLf +
                                        "    3.한국전자인증(의원급)                       → 해당없음"
            RowHeightFit(187)
            AddSpan(187, 1, False, 1)

            .Cells.Get(188, 0).Value = "공인인증관련설정" + vbCrLf +
                                        "    1.메디칼포럼                                    → 해당없음" + vbCrLf +
                                        "    2.한국공인인증-공인인증서버 데이터베이스 아이디 → sa" + vbCrLf +
                                        "    3.한국전자인증-병원아이디                       → test1234"
            RowHeightFit(188)
            AddSpan(188, 1, False, 1)

            .Cells.Get(189, 0).Value = "공인인증관련설정" + vbCrLf +
                                        "    1.메디칼포럼 → 해당없음" + vbCrLf +
                                        "    2.한국공인인증-공인인증서버 데이터베이스 패스워드 → 1234" + vbCrLf +
                                        "    3.한국전자인증-병원패스워드 → test1234"
            RowHeightFit(189)
            TextBoxCellADD(189, 1, False, False, "*", 1)
            AddSpan(189, 1, False, 1)

            .Cells.Get(190, 0).Value = "공인인증관련설정" + vbCrLf +
                                       "    1.메디칼포럼              → 해당없음" + vbCrLf +
                                       "    2.한국공인인증            → 해당없음" + vbCrLf +
                                       "    3.한국전자인증-담당자이름 → 홍길동"
            RowHeightFit(190)
            AddSpan(190, 1, False, 1)

            .Cells.Get(191, 0).Value = "공인인증관련설정" + vbCrLf +
                                       "    1.메디칼포럼                    → 해당없음" + vbCrLf +
                                       "    2.한국공인인증                  → 해당없음" + vbCrLf +
                                       "    3.한국전자인증-담당자휴대폰번호 → 010-1234-1234"
            RowHeightFit(191)
            AddSpan(191, 1, False, 1)

            .Cells.Get(192, 0).Value = "공인인증관련설정" + vbCrLf +
                                       "    1.메디칼포럼                → 해당없음" + vbCrLf +
                                       "    2.한국공인인증              → 해당없음" + vbCrLf +
                                       "    3.한국전자인증-담당자이메일 → test1245@mail.example"
            RowHeightFit(192)
            AddSpan(192, 1, False, 1)

            ' Rows 193 to 195 set the update server address, its port and the update method, which
            ' is one of three codes.
            .Cells.Get(193, 0).Value = "업데이트 서버 IP"
            AddSpan(193, 1, False, 1)

            .Cells.Get(194, 0).Value = "업데이트 서버 Port (기본 : 45901 ) "
            AddSpan(194, 1, False, 1)

            .Cells.Get(195, 0).Value = "업데이트 방법 "
            ComboBoxCellADD(195, 1, New String() {"0.   업데이트서버", "1.   컴퓨터별 업데이트", "2.   이전방식업데이트"}, New String() {"0", "1", "2"}, 200)
            AddSpan(195, 2, True, 1)

            ' Five items: the use flag, a three-way vendor combo, and flags for checking on save,
            ' test mode and per-computer selection. The span starts at column 6.
            .Cells.Get(196, 0).Value = "청구사전점검" + vbCrLf +
                                       "    1. 사용여부                   → Y" + vbCrLf +
                                       "    2. 업체구분                   → 1" + vbCrLf +
                                       "    3. 진료실(재)저장시 점검여부) → N" + vbCrLf +
                                       "    4. 테스트여부                 → N" + vbCrLf +
                                       "    5. 기능사용 컴퓨터만 선택     → N"
            CheckBoxCellADD(196, 1, "사용여부")
            ComboBoxCellADD(196, 2, New String() {"1.   비트 스마트체크", "2.   PreCheck", "3.   숨메디텍"}, New String() {"1", "2", "3"}, 200)
            CheckBoxCellADD(196, 3, "점검여부")
            CheckBoxCellADD(196, 4, "테스트여부")
            CheckBoxCellADD(196, 5, "사용컴퓨터선택")
            AddSpan(196, 6, True, 1)

            .Cells.Get(197, 0).Value = "마약류 통합관리 시스템" + vbCrLf +
                                       "    1. 보고방식(0-투약보고, 1-조제보고)                        → 0" + vbCrLf +
                                       "    2. 약국 처리시 진료실 오더 잠금여부(조제보고 방식)         → 0"
            ComboBoxCellADD(197, 1, New String() {"0.   투약보고", "1.   조제보고"}, New String() {"0", "1"}, 110)
            ComboBoxCellADD(197, 2, New String() {"0.   전체", "1.   향정, 마약만", "2.   체크안함"}, New String() {"0", "1", "2"}, 140)
            AddSpan(197, 3, True, 1)

            ' The label lists two items, but columns 3–5 also get text cells, so the span starts
            ' at column 6.
            .Cells.Get(198, 0).Value = "회계 프로그램 연동" + vbCrLf +
                                       "    1. 사용여부" + vbCrLf +
                                       "    2. 업체구분"
            CheckBoxCellADD(198, 1, "사용여부")
            ComboBoxCellADD(198, 2, New String() {"1.   더존"}, New String() {"1"}, 0)
            TextBoxCellADD(198, 3, False, False, String.Empty, 1)
            TextBoxCellADD(198, 4, False, False, String.Empty, 1)
            TextBoxCellADD(198, 5, False, False, String.Empty, 1)
            AddSpan(198, 6, True, 1)

            .Cells.Get(199, 0).Value = "EMR관련 설정" + vbCrLf +
                                       "    1. 열람기능 사용여부 → Y" + vbCrLf +
                                       "    2. EMR뷰어사용여부   → Y" + vbCrLf +
                                       "    3. 간편승인 설정"
            CheckBoxCellADD(199, 1, "열람기능사용")
            CheckBoxCellADD(199, 2, "EMR뷰어사용")
            ComboBoxCellADD(199, 3, New String() {"     진료실, 병동 간편승인 사용", "1.   간편승인 사용안함"}, New String() {"", "1"}, 300)
            AddSpan(199, 4, True, 1)

            .Cells.Get(200, 0).Value = "지원실방문기록(검사실, 물리치료실, 방사선실, 영양실) 사용여부 → Y"
            CheckBoxCellADD(200, 1, "사용여부")
            AddSpan(200, 2, True, 1)

            .Cells.Get(201, 0).Value = "★ERP 연동" + vbCrLf +
                                       "    1. 사용여부   → Y" + vbCrLf +
                                       "    2. 업체구분   → 1" + vbCrLf +
                                       "    3. ODBC 이름  → 병원코드" + vbCrLf +
                                       "    4. 전송컴퓨터 → 컴퓨터명"
            CheckBoxCellADD(201, 1, "사용여부")
            ComboBoxCellADD(201, 2, New String() {"1.   와이비전-ixveno"}, New String() {"1"}, 0)
            TextBoxCellADD(201, 3, False, False, String.Empty, 1)
            TextBoxCellADD(201, 4, False, False, String.Empty, 1)
            AddSpan(201, 5, True, 1)

            .Cells.Get(202, 0).Value = "민간보험 2D바코드 출력" + vbCrLf +
                                       "    1. 사용여부 → Y" + vbCrLf +
                                       "    2. 업체구분 → 1" + vbCrLf +
                                       "    3. 전송컴퓨터"
            CheckBoxCellADD(202, 1, "사용여부")
            ComboBoxCellADD(202, 2, New String() {"1.   UBCare"}, New String() {"1"}, 0)
            AddSpan(202, 4, True, 1)

            .Cells.Get(203, 0).Value = "병동 상병탭 표시방법"
            ComboBoxCellADD(203, 1, New String() {"0.   특이/조제", "1.   주요/메모", "2.   식이", "3,   상병", "4.   진단명"}, New String() {"0", "1", "2", "3", "4"}, 0)
            TextBoxCellADD(203, 2, False, False, String.Empty, 1)
            AddSpan(203, 3, True, 1)

            ' The check box is in column 1 and the address text in column 2, followed by the False
            ' span on column 2. The next cell is then locked through Sheet directly.
            .Cells.Get(204, 0).Value = "진료정보교류사업" + vbCrLf +
                                       "    1. 사용여부       → Y" + vbCrLf +
                                       "    2. 거점주소(포트) → https://hie.cnuh.com:15211"
            CheckBoxCellADD(204, 1, "사용여부")
            TextBoxCellADD(204, 2, False, False, String.Empty, 1)
            AddSpan(204, 2, False, 1)
            ' Locking column 3 keeps the cell just past this row's values from being edited.
            Sheet.Cells(204, 3).Locked = True

            ' The same locking step as the row above, one column earlier, because this row has
            ' only one value.
            .Cells.Get(205, 0).Value = "진료정보교류사업 " + vbCrLf +
                                       "    3. 거점병원 OID → 전남대병원(1.2.410.100110.10.36100013)"
            TextBoxCellADD(205, 1, False, False, String.Empty, 1)
            AddSpan(205, 1, False, 1)
            Sheet.Cells(205, 2).Locked = True

            ' Check box in column 1, text cells in columns 2 and 3, the False span on column 3,
            ' and column 4 locked.
            .Cells.Get(206, 0).Value = "감염병자동신고" + vbCrLf +
                                       "    1. 사용여부                         → Y" + vbCrLf +
                                       "    2. 테스트여부(0-운영모드, 1-테스트) → 1" + vbCrLf +
                                       "    3~12. OGCR                          → 인증서정보"
            CheckBoxCellADD(206, 1, "사용여부")
            TextBoxCellADD(206, 2, False, False, String.Empty, 1)
            TextBoxCellADD(206, 3, False, False, String.Empty, 1)
            AddSpan(206, 3, False, 1)
            Sheet.Cells(206, 4).Locked = True

            .Cells.Get(207, 0).Value = "경과기록 작성방법" + vbCrLf +
                                       "    0. 일자별작성   1. 시간별작성 → 1"
            ' Single-entry and short combos on this and the next rows pass 0 as the final number;
            ' the value is forwarded unchanged like every other.
            ComboBoxCellADD(207, 1, New String() {"0.   일자별작성", "1.   시간별작성"}, New String() {"0", "1"}, 0)
            AddSpan(207, 2, True, 1)

            .Cells.Get(208, 0).Value = "케어수납 분리 사용"
            CheckBoxCellADD(208, 1, "사용여부")
            AddSpan(208, 2, True, 1)

            .Cells.Get(209, 0).Value = "초진차트 자동팝업"
            CheckBoxCellADD(209, 1, "사용")
            AddSpan(209, 2, True, 1)

            .Cells.Get(210, 0).Value = "병동화면(구) 작업화면 고정여부"
            CheckBoxCellADD(210, 1, "고정")
            AddSpan(210, 2, True, 1)

            .Cells.Get(211, 0).Value = "지시오더 픽업 포함 여부"
            CheckBoxCellADD(211, 1, "포함")
            AddSpan(211, 2, True, 1)

            .Cells.Get(212, 0).Value = "화면심사 입력여부"
            CheckBoxCellADD(212, 1, "입력")
            AddSpan(212, 2, True, 1)

            .Cells.Get(213, 0).Value = "심평원 Agent 연동 → Y"
            CheckBoxCellADD(213, 1, "사용")
            AddSpan(213, 2, True, 1)

            ' Column 1 chooses one of two input modes and column 2 flags reverse order. The span
            ' starts at column 3.
            .Cells.Get(214, 0).Value = "    1. 간호기록 입력방식 → 0. 기존방식, 1. 라인별 입력" + vbCrLf +
                                       "    2. 기존방식 간호기록 입력시간 역순으로 변경"
            ComboBoxCellADD(214, 1, New String() {"0.   기존방식", "1.   라인별 입력"}, New String() {"0", "1"}, 100)
            CheckBoxCellADD(214, 2, "역순으로")
            AddSpan(214, 3, True, 1)

            .Cells.Get(215, 0).Value = "    1. 신병동 사용여부" + vbCrLf +
                                       "    2. 신진료실 사용여부" + vbCrLf +
                                       "    3. 신한방진료실 사용여부"
            CheckBoxCellADD(215, 1, "사용")
            CheckBoxCellADD(215, 2, "사용")
            CheckBoxCellADD(215, 3, "사용")
            AddSpan(215, 4, True, 1)

            .Cells.Get(216, 0).Value = "★환자안전관리" + vbCrLf +
                                        "    1. 업체구분(1.SECOM, 2.캡스, 3.효사랑) → 1"
            TextBoxCellADD(216, 1, False, False, String.Empty, 1)
            AddSpan(216, 2, True, 1)

            .Cells.Get(217, 0).Value = "진료실(수납등록,처방등록,병동등록)타이틀에 환자정보 표시안함 → Y"
            CheckBoxCellADD(217, 1, "표시안함")
            AddSpan(217, 2, True, 1)

            .Cells.Get(218, 0).Value = "    1. 공통서식 사용여부" + vbCrLf +
                                       "    2. MMSE2 사용여부(유료)"
            CheckBoxCellADD(218, 1, "사용")
            CheckBoxCellADD(218, 2, "사용")
            AddSpan(218, 3, True, 1)

            ' Five items: a flag, a vendor combo, a business combo with four codes, a test flag
            ' and a timing combo. The span starts at column 6.
            .Cells.Get(219, 0).Value = "인터넷 자동접수 사용여부" + vbCrLf +
                                       "    1. 사용여부         → Y" + vbCrLf +
                                       "    2. 업체구분         → 1" + vbCrLf +
                                       "    3. 사용 사업자 구분" + vbCrLf +
                                       "    4. 테스트 사용여부  → Y" + vbCrLf +
                                       "    5. 예약시(굿닥) 접수시간 설정"
            CheckBoxCellADD(219, 1, "사용여부")
            ComboBoxCellADD(219, 2, New String() {"1.    굿닥", "2.    똑닥"}, New String() {"1", "2"}, 0)
            ComboBoxCellADD(219, 3, New String() {"1.    사업자", "2.    사업자", "3.    사업자", "4.    사업자"}, New String() {"1", "2", "3", "4"}, 100)
            CheckBoxCellADD(219, 4, "테스트")
            ComboBoxCellADD(219, 5, New String() {"1.    내원확인시", "2.    예약시간대로"}, New String() {"1", "2"}, 100)
            AddSpan(219, 6, True, 1)

            .Cells.Get(220, 0).Value = "키오스크 사용여부" + vbCrLf +
                                       "    1. 사용여부" + vbCrLf +
                                       "    2. 업체구분" + vbCrLf +
                                       "    3. 사용구분"
            CheckBoxCellADD(220, 1, "사용여부")
            ComboBoxCellADD(220, 2, New String() {"1.    클릭"}, New String() {"1"}, 0)
            ComboBoxCellADD(220, 3, New String() {"0.    전체", "1.    입원(약정)", "2.    외래"}, New String() {"0", "1", "2"}, 100)
            AddSpan(220, 4, True, 1)

            ' ID and password text cells go in columns 1 and 2, and only the password passes "*".
            ' The span starts at column 3.
            .Cells.Get(221, 0).Value = "똑닥 인증키 설정" + vbCrLf +
                                       "    1. 병원 ID" + vbCrLf +
                                       "    2. 병원 PASSWORD"
            TextBoxCellADD(221, 1, False, False, String.Empty, 1)
            TextBoxCellADD(221, 2, False, False, "*", 1)
            AddSpan(221, 3, True, 1)

            ' A check box and a text cell in columns 1 and 2, followed by the False span on column
            ' 2, the last labelled row.
            .Cells.Get(222, 0).Value = "카카오톡 비즈메시지 설정" + vbCrLf +
                                       "    1. 사용여부" + vbCrLf +
                                       "    2. 프로필키"
            CheckBoxCellADD(222, 1, "사용여부")
            TextBoxCellADD(222, 2, False, False, String.Empty, 1)
            AddSpan(222, 2, False, 1)


            ' A final pass over all 250 rows, run after every label and editor is in place.
            ' Heights are computed from the finished content, overriding the earlier per-row fits.
            For ix = 0 To 249
                RowHeightFit(ix)

                ' Rows 0–222 already got their span call above, so only the spare rows get one
                ' here. For example, ix = 223 gets AddSpan(223, 1, True, 1), the same call as
                ' blank row 4, while ix = 222 is skipped.
                If ix > 222 Then
                    AddSpan(ix, 1, True, 1)
                End If
            Next
        End With

        ' Stored values are loaded last, after every editor cell type exists, because the Reset at
        ' the top would discard anything loaded earlier.
        Dim Control As New SetupController
        Dim Account As String = "00"
        ' Uses the same "00" account literal as Save, so the values shown are read from the same
        ' account key that Save writes to.
        Control.SuRead(Account)

        Return True
    End Function

End Class
