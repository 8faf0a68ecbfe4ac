Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' Every member works on the sheet held by MainController.Instance.Sheet.
''' </summary>
Public MustInherit Class SheetViewClass
    Protected ReadOnly Property Sheet As SheetView
        Get
            Return MainController.Instance.Sheet
        End Get
    End Property

    ''' <summary>
    ''' Every cell gets a new type here, so call this before the per-cell ADD helpers or their cell
    ''' types are overwritten.
    ''' </summary>
    Protected Sub DisplayChogiSetting()
        Sheet.ColumnHeader.Rows(0).Height = 40
        Sheet.Columns.Get(0, Sheet.ColumnCount - 1).Font = New Font("굴림", 9)


        Sheet.Columns.Get(0).Width = 520
        Sheet.Columns.Get(0).Locked = True

        Sheet.Columns.Get(1, Sheet.ColumnCount - 1).Width = 83

        Sheet.Columns.Get(0, Sheet.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Left
        Sheet.Columns.Get(0, Sheet.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center
        Sheet.Rows.Get(-1).Height = 40

        For R = 0 To Sheet.RowCount - 1
            Using captionCell As New TextCellType : captionCell.Multiline = True : captionCell.WordWrap = True
                Sheet.Cells.Get(R, 0).CellType = captionCell
            End Using

            Using valueCell As New TextCellType : valueCell.WordWrap = True
                Sheet.Cells.Get(R, 1, R, Sheet.ColumnCount - 1).CellType = valueCell
            End Using
        Next
    End Sub

    Protected Sub AddSpan(Row As Integer, StartColumn As Integer, Optional Locked As Boolean = False, Optional HorAlign As Integer = 1)
        Sheet.AddSpanCell(Row, StartColumn, 1, Sheet.ColumnCount - StartColumn)
        Sheet.Cells(Row, StartColumn).Locked = Locked
        Sheet.Cells(Row, StartColumn).HorizontalAlignment = HorAlign
    End Sub

    Protected Sub CheckBoxCellADD(Row As Integer, Col As Integer, Caption As String)
        Dim checkCell As New CheckBoxCellType
        checkCell.Caption = Caption : checkCell.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictTop
        Sheet.Cells.Get(Row, Col).CellType = checkCell
        Sheet.Cells.Get(Row, Col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    End Sub

    Protected Sub ComboBoxCellADD(Row As Integer, Col As Integer, Items() As String, ItemData() As String, Optional ListWidth As Integer = 0)
        Dim comboCell As New ComboBoxCellType
        comboCell.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ' Items and ItemData are matched by index, and ComboValueSetting relies on that.
        comboCell.ItemData = ItemData : comboCell.Items = Items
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
        ' Rows of 40 or less keep their height, and taller ones get 10 extra. For example, 52
        ' becomes 62.
        If preferredHeight > 40 Then Sheet.Rows(RowNum).Height = preferredHeight + 10
    End Sub

    Protected Sub TextValueSetting(Row As Integer, Col As Integer, Value As String)
        Sheet.Cells(Row, Col).Value = Value
        Sheet.Cells(Row, Col).HorizontalAlignment = CellHorizontalAlignment.Left
    End Sub

    Protected Sub CheckboxValueSetting(Row As Integer, Col As Integer, Value As String)
        ' Any value other than "Y" leaves the cell as it was, so a cell that is already checked
        ' stays checked.
        If Value = "Y" Then Sheet.Cells(Row, Col).Value = True
        Sheet.Cells(Row, Col).HorizontalAlignment = CellHorizontalAlignment.Center
    End Sub

    Protected Sub ComboValueSetting(Row As Integer, Col As Integer, Value As String)
        ' The cell must already hold a combo cell type. If no ItemData entry matches Value
        ' exactly, the cell value is left unchanged.
        Dim Cell As ComboBoxCellType = Sheet.Cells.Get(Row, Col).CellType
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
        ' An empty cell returns SpaceCnt spaces, not an empty string.
        If Sheet.Cells(Row, Col).Text = "" Then
            ComboValueGetting = Space(SpaceCnt)
        Else
            ' The code is cut from the shown item text, not looked up in ItemData, so each item
            ' text must begin with its code within five characters. For example, "AB.CD rest"
            ' gives "AB.CD", then "ABCD".
            ComboValueGetting = Left(Sheet.Cells(Row, Col).Value, 5)
            ComboValueGetting = Trim(Replace(ComboValueGetting, ".", ""))
        End If
    End Function

    Protected Function CheckboxValueGetting(Row As Integer, Col As Integer) As String
        ' An empty cell or any value other than True gives "N".
        CheckboxValueGetting = If(CStr(Sheet.Cells(Row, Col).Value) = "True", "Y", "N")
    End Function
End Class
