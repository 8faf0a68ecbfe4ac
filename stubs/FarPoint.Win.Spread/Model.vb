' Small stand-in for the FarPoint Spread grid control, written from how this project calls it:
' the sheet model (SheetView with its cells, rows, columns, column header and spans).
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>What one cell holds. Unset fields fall back to the cell's column, then to the defaults.</summary>
    Friend Class CellData
        Public Value As Object
        Public Tag As Object
        Public CellType As BaseCellType
        Public Locked As Boolean?
        Public Font As Font
        Public HAlign As CellHorizontalAlignment?
        Public ColumnSpan As Integer = 1
    End Class

    Friend Class ColumnInfo
        Public Width As Single = 60
        Public Locked As Boolean
        Public Font As Font
        Public HAlign As CellHorizontalAlignment
        Public VAlign As CellVerticalAlignment
    End Class

    ''' <summary>Rows of cells with their heights: a sheet's data area, or its one-row column header.</summary>
    Friend Class CellStore
        Public ReadOnly Sheet As SheetView
        Public ReadOnly IsHeader As Boolean
        Public ReadOnly Cells As New Dictionary(Of Long, CellData)
        ''' <summary>Per row; below 0 means the default height.</summary>
        Public ReadOnly Heights As New List(Of Single)
        Public DefaultHeight As Single = 20

        Public Sub New(sheet As SheetView, isHeader As Boolean)
            Me.Sheet = sheet : Me.IsHeader = isHeader
            If isHeader Then Heights.Add(-1)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return Heights.Count
            End Get
        End Property

        Private Shared Function Key(r As Integer, c As Integer) As Long
            Return (CLng(r) << 20) Or c
        End Function

        Public Function Find(r As Integer, c As Integer) As CellData
            Dim d As CellData = Nothing
            Cells.TryGetValue(Key(r, c), d)
            Return d
        End Function

        Public Function Data(r As Integer, c As Integer) As CellData
            Dim d = Find(r, c)
            If d Is Nothing Then d = New CellData : Cells(Key(r, c)) = d
            Return d
        End Function

        ''' <summary>Drops the cells outside rows x cols; new rows get the default height.</summary>
        Public Sub Trim(rows As Integer, cols As Integer)
            For Each k In Cells.Keys.Where(Function(x) (x >> 20) >= rows OrElse (x And &HFFFFF) >= cols).ToList()
                Cells.Remove(k)
            Next
            If Heights.Count > rows Then Heights.RemoveRange(rows, Heights.Count - rows)
            While Heights.Count < rows : Heights.Add(-1) : End While
        End Sub

        Public Function HeightAt(r As Integer) As Single
            Return If(Heights(r) < 0, DefaultHeight, Heights(r))
        End Function

        Private Function Col(c As Integer) As ColumnInfo
            Return If(Not IsHeader AndAlso c >= 0 AndAlso c < Sheet.Cols.Count, Sheet.Cols(c), Nothing)
        End Function

        Public Function LockedAt(r As Integer, c As Integer) As Boolean
            Dim d = Find(r, c)
            If d IsNot Nothing AndAlso d.Locked.HasValue Then Return d.Locked.Value
            Dim ci = Col(c)
            Return ci IsNot Nothing AndAlso ci.Locked
        End Function

        Public Function FontAt(r As Integer, c As Integer) As Font
            Return If(Find(r, c)?.Font, If(Col(c)?.Font, If(Sheet.Owner?.Font, Control.DefaultFont)))
        End Function

        Public Function HAlignAt(r As Integer, c As Integer) As CellHorizontalAlignment
            Dim d = Find(r, c)
            If d IsNot Nothing AndAlso d.HAlign.HasValue Then Return d.HAlign.Value
            Return If(Col(c)?.HAlign, CellHorizontalAlignment.General)
        End Function

        Public Function VAlignAt(c As Integer) As CellVerticalAlignment
            Return If(Col(c)?.VAlign, CellVerticalAlignment.General)
        End Function

        Public Function SpanAt(r As Integer, c As Integer) As Integer
            Dim d = Find(r, c)
            Return If(d Is Nothing, 1, Math.Max(1, d.ColumnSpan))
        End Function

        ''' <summary>The column of the cell that is drawn over (r, c): the start of a span covering it, or c.
        ''' Frozen and scrolled columns are walked apart, as they are drawn.</summary>
        Public Function Anchor(r As Integer, c As Integer) As Integer
            Dim fz = Math.Min(Sheet.FrozenColumnCount, Sheet.ColumnCount)
            Dim a = If(c < fz, 0, fz)
            While a <= c
                Dim n = SpanAt(r, a)
                If a + n > c Then Return a
                a += n
            End While
            Return c
        End Function
    End Class

    ''' <summary>One cell, or a block of cells: setting a property sets it on every cell of the block that
    ''' lies inside the sheet; reading gives the first cell's.</summary>
    Public Class Cell
        Private ReadOnly store As CellStore
        Private ReadOnly r1, c1, r2, c2 As Integer

        Friend Sub New(store As CellStore, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.store = store : Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
        End Sub

        Private ReadOnly Property Own As CellData
            Get
                Return store.Find(r1, c1)
            End Get
        End Property

        Private Sub SetAll(setter As Action(Of CellData))
            For r = Math.Max(r1, 0) To Math.Min(r2, store.RowCount - 1)
                For c = Math.Max(c1, 0) To Math.Min(c2, store.Sheet.ColumnCount - 1)
                    setter(store.Data(r, c))
                Next
            Next
            store.Sheet.Changed()
        End Sub

        Public Property Value As Object
            Get
                Return Own?.Value
            End Get
            Set(v As Object)
                SetAll(Sub(d) d.Value = v)
            End Set
        End Property

        ''' <summary>The value as text; "" for Nothing.</summary>
        Public ReadOnly Property Text As String
            Get
                ' This property is read-only here, unlike Spread's Cell.Text, which can also be
                ' set.
                Return Convert.ToString(Value)
            End Get
        End Property

        Public Property Tag As Object
            Get
                Return Own?.Tag
            End Get
            Set(v As Object)
                SetAll(Sub(d) d.Tag = v)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return Own?.CellType
            End Get
            Set(v As BaseCellType)
                SetAll(Sub(d) d.CellType = v)
            End Set
        End Property

        ''' <summary>The cell's own setting, else its column's, else False.</summary>
        Public Property Locked As Boolean
            Get
                Return store.LockedAt(r1, c1)
            End Get
            Set(v As Boolean)
                SetAll(Sub(d) d.Locked = v)
            End Set
        End Property

        ''' <summary>Keeps a copy, so a caller may dispose the font it passes.</summary>
        Public Property Font As Font
            Get
                Return store.FontAt(r1, c1)
            End Get
            Set(v As Font)
                Dim f = If(v Is Nothing, Nothing, CType(v.Clone(), Font))
                SetAll(Sub(d) d.Font = f)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return store.HAlignAt(r1, c1)
            End Get
            Set(v As CellHorizontalAlignment)
                SetAll(Sub(d) d.HAlign = v)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return store.SpanAt(r1, c1)
            End Get
            Set(v As Integer)
                SetAll(Sub(d) d.ColumnSpan = v)
            End Set
        End Property

        Public ReadOnly Property Row As Row
            Get
                Return New Row(store, r1)
            End Get
        End Property
    End Class

    Public Class Cells
        Private ReadOnly store As CellStore

        Friend Sub New(store As CellStore)
            Me.store = store
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(store, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(store, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function

        Public Function [Get](row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Return Item(row, column, row2, column2)
        End Function
    End Class

    ''' <summary>A row; index -1 stands for every row.</summary>
    Public Class Row
        Private ReadOnly store As CellStore
        Public ReadOnly Property Index As Integer

        Friend Sub New(store As CellStore, index As Integer)
            Me.store = store : Me.Index = index
        End Sub

        Public Property Height As Single
            Get
                Return If(Index >= 0 AndAlso Index < store.RowCount, store.HeightAt(Index), store.DefaultHeight)
            End Get
            Set(v As Single)
                For r = If(Index < 0, 0, Index) To If(Index < 0, store.RowCount - 1, Math.Min(Index, store.RowCount - 1))
                    store.Heights(r) = v
                Next
                store.Sheet.Changed()
            End Set
        End Property

        ''' <summary>The height the row's tallest text needs: its lines (a check box adds one for the box)
        ''' times the cell font's line height, plus padding. Wrapped lines are not counted.</summary>
        Public Function GetPreferredHeight() As Single
            Dim best = store.FontAt(Index, 0).Height + 6
            For c = 0 To store.Sheet.ColumnCount - 1
                Dim d = store.Find(Index, c)
                If d Is Nothing Then Continue For
                Dim cb = TryCast(d.CellType, CheckBoxCellType)
                Dim text = If(cb IsNot Nothing, cb.Caption & vbLf, If(TypeOf d.Value Is Image, "", Convert.ToString(d.Value)))
                If text = "" Then Continue For
                best = Math.Max(best, text.Split(ChrW(10)).Length * store.FontAt(Index, c).Height + 6)
            Next
            Return best
        End Function
    End Class

    Public Class RowDefault
        Private ReadOnly store As CellStore

        Friend Sub New(store As CellStore)
            Me.store = store
        End Sub

        ''' <summary>The height of rows never given one of their own.</summary>
        Public Property Height As Single
            Get
                Return store.DefaultHeight
            End Get
            Set(v As Single)
                store.DefaultHeight = v : store.Sheet.Changed()
            End Set
        End Property
    End Class

    Public Class Rows
        Private ReadOnly store As CellStore

        Friend Sub New(store As CellStore)
            Me.store = store
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(store, index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return store.RowCount
            End Get
        End Property

        Public ReadOnly Property [Default] As RowDefault
            Get
                Return New RowDefault(store)
            End Get
        End Property
    End Class

    ''' <summary>A column or a run of columns (set on all, read from the first). Its Locked, Font and
    ''' alignments apply to the cells that do not set their own.</summary>
    Public Class Column
        Private ReadOnly sheet As SheetView
        Private ReadOnly first, last As Integer

        Friend Sub New(sheet As SheetView, first As Integer, last As Integer)
            Me.sheet = sheet : Me.first = first : Me.last = last
        End Sub

        Private ReadOnly Property Info As ColumnInfo
            Get
                Return If(first >= 0 AndAlso first < sheet.Cols.Count, sheet.Cols(first), New ColumnInfo)
            End Get
        End Property

        Private Sub SetAll(setter As Action(Of ColumnInfo))
            For c = Math.Max(first, 0) To Math.Min(last, sheet.Cols.Count - 1)
                setter(sheet.Cols(c))
            Next
            sheet.Changed()
        End Sub

        Public Property Width As Single
            Get
                Return Info.Width
            End Get
            Set(v As Single)
                SetAll(Sub(ci) ci.Width = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Info.Locked
            End Get
            Set(v As Boolean)
                SetAll(Sub(ci) ci.Locked = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Info.Font
            End Get
            Set(v As Font)
                Dim f = If(v Is Nothing, Nothing, CType(v.Clone(), Font))
                SetAll(Sub(ci) ci.Font = f)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Info.HAlign
            End Get
            Set(v As CellHorizontalAlignment)
                SetAll(Sub(ci) ci.HAlign = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Info.VAlign
            End Get
            Set(v As CellVerticalAlignment)
                SetAll(Sub(ci) ci.VAlign = v)
            End Set
        End Property

        ''' <summary>The column header's text: the same value as ColumnHeader.Cells(0, column).</summary>
        Public Property Label As String
            Get
                Return Convert.ToString(sheet.ColumnHeader.Cells(0, first).Value)
            End Get
            Set(v As String)
                sheet.ColumnHeader.Cells(0, first, 0, last).Value = v
            End Set
        End Property
    End Class

    Public Class Columns
        Private ReadOnly sheet As SheetView

        Friend Sub New(sheet As SheetView)
            Me.sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(sheet, index, index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function

        Public Function [Get](first As Integer, last As Integer) As Column
            Return New Column(sheet, first, last)
        End Function
    End Class

    ''' <summary>Style settings the designers write; kept, the skin decides the drawing.</summary>
    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Locked As Boolean
        Public Property VerticalAlignment As CellVerticalAlignment
    End Class

    Public Class SheetPart
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class ColumnHeader
        Inherits SheetPart
        Private ReadOnly sheet As SheetView

        Friend Sub New(sheet As SheetView)
            Me.sheet = sheet
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(sheet.Header)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(sheet.Header)
            End Get
        End Property
    End Class

    Public Class RowHeaderColumn
        Public Property Resizable As Boolean
    End Class

    Public Class RowHeaderColumns
        Public ReadOnly Property [Default] As New RowHeaderColumn
    End Class

    ''' <summary>Kept for the designers; no row header is drawn.</summary>
    Public Class RowHeader
        Inherits SheetPart
        Public ReadOnly Property Columns As New RowHeaderColumns
    End Class

    Public Class SheetView
        Implements ISupportInitialize

        Friend Owner As FpSpread
        Friend Data As CellStore
        Friend Header As CellStore
        Friend ReadOnly Cols As New List(Of ColumnInfo)
        Private frozen, activeRow, activeCol As Integer
        Private skin As SheetSkin

        Public Sub New()
            ColumnHeader = New ColumnHeader(Me)
            Reset()
        End Sub

        ''' <summary>The FpSpread whose Sheets hold this sheet.</summary>
        Public ReadOnly Property FpSpread As FpSpread
            Get
                Return Owner
            End Get
        End Property

        ''' <summary>Tells the FpSpread to redraw when this is the sheet it shows.</summary>
        Friend Sub Changed()
            Owner?.SheetChanged(Me)
        End Sub

        ''' <summary>Empties the sheet: no rows, columns, cells, spans, skin; default heights.</summary>
        Public Sub Reset()
            Data = New CellStore(Me, False)
            Header = New CellStore(Me, True)
            Cols.Clear()
            SheetName = "" : ReferenceStyle = Model.ReferenceStyle.A1 : Visible = True
            frozen = 0 : activeRow = -1 : activeCol = -1 : skin = Nothing
            Changed()
        End Sub

        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property Visible As Boolean
        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As New RowHeader
        Public ReadOnly Property ColumnFooter As New SheetPart
        Public ReadOnly Property FilterBar As New SheetPart
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo

        Public Property ActiveSkin As SheetSkin
            Get
                Return skin
            End Get
            Set(v As SheetSkin)
                skin = v : Changed()
            End Set
        End Property

        Public Property FrozenColumnCount As Integer
            Get
                Return frozen
            End Get
            Set(v As Integer)
                frozen = v : Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Cols.Count
            End Get
            Set(v As Integer)
                While Cols.Count < v : Cols.Add(New ColumnInfo) : End While
                If Cols.Count > v Then Cols.RemoveRange(v, Cols.Count - v)
                Data.Trim(Data.RowCount, v) : Header.Trim(1, v)
                Changed()
            End Set
        End Property

        ''' <summary>Shrinking drops the rows' cells; new rows are empty, of the default height.</summary>
        Public Property RowCount As Integer
            Get
                Return Data.RowCount
            End Get
            Set(v As Integer)
                Data.Trim(v, Cols.Count) : Changed()
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return activeRow
            End Get
            Set(v As Integer)
                activeRow = v : Changed()
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return activeCol
            End Get
            Set(v As Integer)
                activeCol = v : Changed()
            End Set
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Data)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Me)
            End Get
        End Property

        ''' <summary>Only the column span is kept and drawn; the callers' spans are one row high.</summary>
        Public Sub AddSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Cells(row, column).ColumnSpan = columnCount
        End Sub

        ''' <summary>The first cell, row by row, whose Tag equals tag; Nothing if none. The callers pass
        ''' Nothing as the start cell, so the search always starts at (0, 0).</summary>
        Public Function GetCellFromTag(start As Cell, tag As Object) As Cell
            For r = 0 To RowCount - 1
                For c = 0 To ColumnCount - 1
                    Dim d = Data.Find(r, c)
                    If d IsNot Nothing AndAlso Object.Equals(d.Tag, tag) Then Return Cells(r, c)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>The last row holding a non-empty value; -1 if none.</summary>
        Public Function GetLastNonEmptyRow(flag As NonEmptyItemFlag) As Integer
            ' The flag argument is ignored, so only cell values are checked, whatever kind of
            ' content Spread's flag would select.
            For r = RowCount - 1 To 0 Step -1
                For c = 0 To ColumnCount - 1
                    If Convert.ToString(Data.Find(r, c)?.Value) <> "" Then Return r
                Next
            Next
            Return -1
        End Function

        Public Sub SetActiveCell(row As Integer, column As Integer)
            activeRow = row : activeCol = column
            Owner?.EnsureVisible(Me, row, column)
            Changed()
        End Sub

        Public Sub SetRowHeight(row As Integer, height As Single)
            Rows(row).Height = height
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
