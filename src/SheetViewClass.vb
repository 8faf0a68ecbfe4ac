' Base class whose helpers lay out the current sheet and move a row's values between its cells and
' a comma-joined string. DisplayChogiSetting sets the column and row layout, and the AddSpan and
' …CellADD helpers give chosen cells their spans and cell types. RowValues then reads a row by
' each cell's type and SpreadValues writes one back the same way, using the …Getting and …Setting
' helpers. Both depend on the cell types being set first, since they pick the conversion by cell
' type.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' Every member works on the sheet held by MainController.Instance.Sheet.
''' </summary>
Public MustInherit Class SheetViewClass
    Protected ReadOnly Property Sheet As SheetView
        Get
            ' The sheet is read again on every access, so the helpers always act on whatever sheet
            ' the controller holds at that moment.
            Return MainController.Instance.Sheet
        End Get
    End Property

    Protected Sub DisplayChogiSetting()
        Sheet.ColumnHeader.Rows(0).Height = 40
        Sheet.Columns.Get(0, Sheet.ColumnCount - 1).Font = New Font("굴림", 9)


        ' Column 0 holds the captions: it is wide and locked, while every later column is narrower
        ' and holds an editable value.
        Sheet.Columns.Get(0).Width = 520
        Sheet.Columns.Get(0).Locked = True

        Sheet.Columns.Get(1, Sheet.ColumnCount - 1).Width = 83

        Sheet.Columns.Get(0, Sheet.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Left
        Sheet.Columns.Get(0, Sheet.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center
        Sheet.Rows.Get(-1).Height = 40

        ' The cells keep their cell types, so these are not disposed.
        For R = 0 To Sheet.RowCount - 1
            ' Each row gets its own new cell type instances rather than one shared object.
            Dim captionCell As New TextCellType : captionCell.Multiline = True : captionCell.WordWrap = True
            Sheet.Cells.Get(R, 0).CellType = captionCell

            Dim valueCell As New TextCellType : valueCell.WordWrap = True
            Sheet.Cells.Get(R, 1, R, Sheet.ColumnCount - 1).CellType = valueCell
        Next
    End Sub

    Protected Sub AddSpan(Row As Integer, StartColumn As Integer, Optional Locked As Boolean = False, Optional HorAlign As Integer = 1)
        ' The span is one row high and runs from StartColumn to the last column. With 14 columns
        ' and StartColumn 3, it covers 11 columns.
        Sheet.AddSpanCell(Row, StartColumn, 1, Sheet.ColumnCount - StartColumn)
        Sheet.Cells(Row, StartColumn).Locked = Locked
        Sheet.Cells(Row, StartColumn).HorizontalAlignment = HorAlign
    End Sub

    Protected Sub CheckBoxCellADD(Row As Integer, Col As Integer, Caption As String)
        Dim checkCell As New CheckBoxCellType
        ' The caption text sits below the check box picture.
        checkCell.Caption = Caption : checkCell.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictTop
        Sheet.Cells.Get(Row, Col).CellType = checkCell
        Sheet.Cells.Get(Row, Col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    End Sub

    Protected Sub ComboBoxCellADD(Row As Integer, Col As Integer, Items() As String, ItemData() As String, Optional ListWidth As Integer = 0)
        Dim comboCell As New ComboBoxCellType
        comboCell.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        comboCell.ItemData = ItemData : comboCell.Items = Items
        ' A ListWidth of 0 or less leaves the control's default list width.
        If ListWidth > 0 Then comboCell.ListWidth = ListWidth
        Sheet.Cells.Get(Row, Col).CellType = comboCell
        Sheet.Cells.Get(Row, Col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    End Sub

    Protected Sub TextBoxCellADD(Row As Integer, Col As Integer, Optional WordWrap As Boolean = False, Optional MultiLine As Boolean = False, Optional PasswordChr As String = "", Optional HorAlign As Integer = 1)
        Dim textCell As New TextCellType
        textCell.Multiline = MultiLine : textCell.WordWrap = WordWrap : textCell.PasswordChar = PasswordChr
        Sheet.Cells.Get(Row, Col).CellType = textCell
        Sheet.Cells.Get(Row, Col).HorizontalAlignment = HorAlign
    End Sub

    Protected Sub RowHeightFit(RowNum As Integer)
        Dim preferredHeight As Single = Sheet.Rows(RowNum).GetPreferredHeight
        ' The row only grows, with 10 units of padding. A preferred height of 55 gives 65, while
        ' 40 or less leaves the height unchanged.
        If preferredHeight > 40 Then Sheet.Rows(RowNum).Height = preferredHeight + 10
    End Sub

    Protected Sub TextValueSetting(Row As Integer, Col As Integer, Value As String)
        Sheet.Cells(Row, Col).Value = Value
        Sheet.Cells(Row, Col).HorizontalAlignment = CellHorizontalAlignment.Left
    End Sub

    Protected Sub CheckboxValueSetting(Row As Integer, Col As Integer, Value As String)
        ' Only "Y" ticks the box. Any other value leaves the cell's current value as it is, so a
        ' box that is already ticked is not cleared.
        If Value = "Y" Then Sheet.Cells(Row, Col).Value = True
        Sheet.Cells(Row, Col).HorizontalAlignment = CellHorizontalAlignment.Center
    End Sub

    Protected Sub ComboValueSetting(Row As Integer, Col As Integer, Value As String)
        ' The cell must already hold a ComboBoxCellType. The code looks up the value in ItemData
        ' and shows the matching entry from Items at the same index, so both arrays must line up.
        Dim Cell As ComboBoxCellType = Sheet.Cells.Get(Row, Col).CellType
        ' Only the first match is used. If nothing matches, the cell keeps its old value.
        For I = 1 To Cell.ItemData.Count
            If Cell.ItemData(I - 1).ToString = Value Then
                Sheet.Cells.Get(Row, Col).Value = Cell.Items(I - 1) : Exit For
            End If
        Next
        Sheet.Cells(Row, Col).HorizontalAlignment = CellHorizontalAlignment.Left
    End Sub

    Protected Function TextValueGetting(Row As Integer, Col As Integer) As String
        TextValueGetting = Sheet.Cells(Row, Col).Value
    End Function

    Protected Function ComboValueGetting(Row As Integer, Col As Integer, Optional SpaceCnt As Integer = 1) As String
        If Sheet.Cells(Row, Col).Text = "" Then
            ' An empty combo gives SpaceCnt spaces; the default is one space.
            ComboValueGetting = Space(SpaceCnt)
        Else
            ' Takes the first five characters, removes every period and trims. For example, "01.
            ' Alpha" becomes "01. A", then "01 A".
            ComboValueGetting = Left(Sheet.Cells(Row, Col).Value, 5)
            ComboValueGetting = Trim(Replace(ComboValueGetting, ".", ""))
        End If
    End Function

    Protected Function CheckboxValueGetting(Row As Integer, Col As Integer) As String
        ' Only a value whose text is "True" gives "Y". An empty or unset cell gives "N".
        CheckboxValueGetting = If(CStr(Sheet.Cells(Row, Col).Value) = "True", "Y", "N")
    End Function

    ''' <summary>
    ''' A row's values from column 1 on, joined by commas as a settings key holds them. An empty
    ''' combo gives SpaceCnt spaces.
    ''' </summary>
    Protected Function RowValues(Row As Integer, Optional SpaceCnt As Integer = 1) As String
        Dim j As Integer
        Dim vCol As Integer, vLen As Integer

        Dim vValues As String = ""
        For j = 1 To Sheet.ColumnCount - 1
            ' An unlocked cell adds a field. The first locked cell ends the row.
            If Sheet.Cells(Row, j).Locked = False Then
                vCol = Sheet.Cells.Get(Row, j).ColumnSpan

                ' Cells spanning 2 to 11 columns are skipped. A span of 12 or more counts as one
                ' field and is the last field read.
                If vCol = 0 Or vCol = 1 Or vCol >= 12 Then
                    ' The conversion is chosen by the name that the cell type's ToString returns,
                    ' and any other type is read as text.
                    If Sheet.Cells(Row, j).CellType Is Nothing Then
                        vValues = vValues & TextValueGetting(Row, j)

                    ElseIf Sheet.Cells(Row, j).CellType.ToString = "TextCellType" Then
                        vValues = vValues & TextValueGetting(Row, j)
                    ElseIf Sheet.Cells(Row, j).CellType.ToString = "CheckBoxCellType" Then
                        vValues = vValues & CheckboxValueGetting(Row, j)
                    ElseIf Sheet.Cells(Row, j).CellType.ToString = "ComboBoxCellType" Then
                        vValues = vValues & ComboValueGetting(Row, j, SpaceCnt)
                    ElseIf Sheet.Cells(Row, j).CellType.ToString = "ImageCellType" Then
                        vValues = vValues & ImageValueGetting(Row, j)
                    Else
                        vValues = vValues & TextValueGetting(Row, j)
                    End If

                    If vCol >= 12 Then
                        Exit For
                    Else
                        ' A comma is added only once the string is non-empty, so empty fields
                        ' before the first non-empty one add nothing.
                        If vValues <> "" Then
                            vValues = vValues & ","
                        End If
                    End If
                End If
            Else
                If vValues = "" Then
                    Exit For
                Else
                    ' Removes the trailing comma left by the last field before the locked cell.
                    vLen = Len(vValues) - 1
                    vValues = Mid(vValues, 1, vLen)
                    Exit For
                End If
            End If
        Next
        Return vValues
    End Function

    ''' <summary>
    ''' Spreads a key's fields over the row's cells from column 1 on, each by its cell type.
    ''' </summary>
    Protected Sub SpreadValues(Row As Integer, stVal() As String)
        ' Field i goes to column i, so stVal(0) lands in column 1, next to the caption column.
        For col As Integer = 1 To stVal.Count
            ' The sheet has columns 0 to ColumnCount - 1 only (0 to 13 on Client Setup). Any
            ' fields past its last column are ignored.
            If col = Sheet.ColumnCount Then Exit For

            ' Uses the same type-name dispatch as RowValues, so a string built by RowValues is put
            ' back into the same kinds of cells.
            If Sheet.Cells(Row, col).CellType Is Nothing Then
                TextValueSetting(Row, col, stVal(col - 1))
            ElseIf Sheet.Cells(Row, col).CellType.ToString = "TextCellType" Then
                TextValueSetting(Row, col, stVal(col - 1))
            ElseIf Sheet.Cells(Row, col).CellType.ToString = "CheckBoxCellType" Then
                CheckboxValueSetting(Row, col, stVal(col - 1))
            ElseIf Sheet.Cells(Row, col).CellType.ToString = "ComboBoxCellType" Then
                ComboValueSetting(Row, col, stVal(col - 1))
            ElseIf Sheet.Cells(Row, col).CellType.ToString = "ImageCellType" Then
                ImageValueSetting(Row, col, stVal(col - 1))
            Else
                TextValueSetting(Row, col, stVal(col - 1))

            End If
        Next
    End Sub

    ''' <summary>
    ''' An image is kept as its JPEG bytes in base64; an empty cell gives "".
    ''' </summary>
    Protected Function ImageValueGetting(Row As Integer, Col As Integer) As String
        ' Any value that is not an Image, including an empty cell, gives "".
        Dim img As Image = TryCast(Sheet.Cells(Row, Col).Value, Image)
        If img Is Nothing Then Return ""
        Using ms As New IO.MemoryStream
            ' The image is encoded again as JPEG, whatever format it was loaded from.
            img.Save(ms, Imaging.ImageFormat.Jpeg)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    Protected Sub ImageValueSetting(Row As Integer, Col As Integer, Value As String)
        ' An empty string leaves the cell unchanged. The MemoryStream is not closed here, because
        ' an image loaded from a stream needs that stream to stay open while the image is in use.
        If Value <> "" Then Sheet.Cells(Row, Col).Value = Image.FromStream(New IO.MemoryStream(Convert.FromBase64String(Value)))
    End Sub
End Class
