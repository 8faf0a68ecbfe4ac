' Small stand-in for the FarPoint Spread grid control, written from how this project calls it:
' the FpSpread control. It draws its active sheet, lets a person type into text cells, tick check boxes
' and pick combo items (written back into the cell values), and raises the events the forms handle.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>The sheets of an FpSpread; adding one sets its SheetView.FpSpread.</summary>
    Public Class SheetViewCollection
        Inherits Collection(Of SheetView)
        Private ReadOnly owner As FpSpread

        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            item.Owner = owner
            MyBase.InsertItem(index, item)
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub
    End Class

    Public Class TipAppearance
        Public Property Font As Font
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>Back, Delete, Enter, Tab and the arrows, while the grid or its editor has the focus.</summary>
        Public Event DialogKey(sender As Object, e As DialogKeyEventArgs)
        Public Event CellClick(sender As Object, e As CellClickEventArgs)
        ''' <summary>A combo cell's list closed (after the picked item's text went into the cell).</summary>
        Public Event ComboCloseUp(sender As Object, e As EditorNotifyEventArgs)
        ''' <summary>The mouse rests on a cell; raised unless TextTipPolicy is Off.</summary>
        Public Event TextTipFetch(sender As Object, e As TextTipFetchEventArgs)

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property TextTipAppearance As New TipAppearance
        ''' <summary>Typing into a cell replaces its text (else appends to it).</summary>
        Public Property EditModeReplace As Boolean
        ''' <summary>Kept for the designers: there is no sheet tab strip.</summary>
        Public Property TabStripRatio As Double
        Public Property TextTipPolicy As TextTipPolicy

        Private ReadOnly vBar As New VScrollBar With {.Visible = False}
        Private ReadOnly hBar As New HScrollBar With {.Visible = False}
        Private WithEvents editor As New TextBox With {.Visible = False}
        Private WithEvents list As New ListBox With {.Visible = False, .IntegralHeight = False}
        Private WithEvents tipTimer As New Timer With {.Interval = 600}
        Private WithEvents tip As New ToolTip With {.OwnerDraw = True}
        Private activeIndex, editRow, editCol, listRow, listCol As Integer
        Private tipRow, tipCol As Integer
        Private editSheet, listSheet As SheetView
        Private editOld As Object
        Private tipText As String
        Private editing, listOpen, paintPending As Boolean
        Private border As BorderStyle = BorderStyle.FixedSingle

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Controls.AddRange(New Control() {vBar, hBar, editor, list})
            AddHandler vBar.ValueChanged, AddressOf Scrolled
            AddHandler hBar.ValueChanged, AddressOf Scrolled
        End Sub

        Public Property BorderStyle As BorderStyle
            Get
                Return border
            End Get
            Set(v As BorderStyle)
                border = v : Invalidate()
            End Set
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return activeIndex
            End Get
            Set(v As Integer)
                EndEdit(False, False) : CloseList(-1)
                activeIndex = v : vBar.Value = 0 : hBar.Value = 0
                Invalidate()
            End Set
        End Property

        ''' <summary>The one sheet drawn and edited.</summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return If(activeIndex >= 0 AndAlso activeIndex < Sheets.Count, Sheets(activeIndex), Nothing)
            End Get
        End Property

        ''' <summary>There is one viewport only: nothing to choose.</summary>
        Public Sub SetActiveViewport(sheetIndex As Integer, rowViewport As Integer, columnViewport As Integer)
        End Sub

        ''' <summary>Only the Normal cursor (over the cells) is used.</summary>
        Public Sub SetCursor(type As CursorType, c As Cursor)
            If type = CursorType.Normal Then Cursor = c
        End Sub

        ''' <summary>Scrolls so that row is the top row (as far as the rows below allow).</summary>
        Public Sub SetViewportTopRow(viewport As Integer, row As Integer)
            ' The viewport argument is ignored because this stub has a single viewport, whereas
            ' Spread uses it to choose which row viewport scrolls.
            Dim s = ActiveSheet
            If s Is Nothing OrElse row < 0 OrElse row >= s.RowCount Then Return
            UpdateScrollBars()
            ScrollTo(vBar, Tops(s)(row))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub SheetChanged(s As SheetView)
            If s IsNot ActiveSheet Then Return
            If editing AndAlso (editRow >= s.RowCount OrElse editCol >= s.ColumnCount) Then EndEdit(False, False)
            If listOpen AndAlso (listRow >= s.RowCount OrElse listCol >= s.ColumnCount) Then CloseList(-1)
            ' One repaint for a burst of model changes.
            If Not paintPending AndAlso IsHandleCreated Then paintPending = True : Invalidate()
        End Sub

#Region "Layout"
        Private Shared Function Lefts(s As SheetView) As Integer()
            Dim a(s.ColumnCount) As Integer
            For c = 0 To s.ColumnCount - 1
                a(c + 1) = a(c) + CInt(s.Cols(c).Width)
            Next
            Return a
        End Function

        Private Shared Function Tops(s As SheetView) As Integer()
            Dim a(s.RowCount) As Integer
            For r = 0 To s.RowCount - 1
                a(r + 1) = a(r) + CInt(s.Data.HeightAt(r))
            Next
            Return a
        End Function

        Private Shared Function HeaderHeight(s As SheetView) As Integer
            Return CInt(s.Header.HeightAt(0))
        End Function

        Private Shared Function Frozen(s As SheetView) As Integer
            Return Math.Max(0, Math.Min(s.FrozenColumnCount, s.ColumnCount))
        End Function

        Private Function Inside() As Rectangle
            Dim b = If(border = BorderStyle.None, 0, 1)
            Return Rectangle.Inflate(ClientRectangle, -b, -b)
        End Function

        ''' <summary>The area inside the border and the scroll bars.</summary>
        Private Function View() As Rectangle
            Dim r = Inside()
            If vBar.Visible Then r.Width -= vBar.Width
            If hBar.Visible Then r.Height -= hBar.Height
            Return r
        End Function

        Private Sub UpdateScrollBars()
            Dim s = ActiveSheet, full = Inside()
            Dim totalW = 0, totalH = 0, hh = 0
            If s IsNot Nothing Then totalW = Lefts(s).Last() : totalH = Tops(s).Last() : hh = HeaderHeight(s)
            Dim vw = SystemInformation.VerticalScrollBarWidth, hw = SystemInformation.HorizontalScrollBarHeight
            Dim needV = totalH + hh > full.Height
            Dim needH = totalW > full.Width - If(needV, vw, 0)
            If needH AndAlso Not needV Then needV = totalH + hh > full.Height - hw
            vw = If(needV, vw, 0) : hw = If(needH, hw, 0)
            If needV Then vBar.SetBounds(full.Right - vw, full.Y, vw, full.Height - hw)
            If needH Then hBar.SetBounds(full.X, full.Bottom - hw, full.Width - vw, hw)
            vBar.Visible = needV : hBar.Visible = needH
            SetBar(vBar, totalH, full.Height - hw - hh)
            SetBar(hBar, totalW, full.Width - vw)
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, total As Integer, view As Integer)
            view = Math.Max(1, view)
            If bar.Maximum <> Math.Max(0, total - 1) Then bar.Maximum = Math.Max(0, total - 1)
            If bar.LargeChange <> view Then bar.LargeChange = view
            bar.SmallChange = 20
            If bar.Value > Math.Max(0, total - view) Then bar.Value = Math.Max(0, total - view)
        End Sub

        Private Shared Sub ScrollTo(bar As ScrollBar, value As Integer)
            bar.Value = Math.Max(0, Math.Min(value, bar.Maximum - bar.LargeChange + 1))
        End Sub

        Private Sub Scrolled(sender As Object, e As EventArgs)
            EndEdit(False, editor.Focused) : CloseList(-1)
            Invalidate()
        End Sub

        ''' <summary>The on-screen part of a cell (with its span).</summary>
        Private Function CellRect(s As SheetView, r As Integer, c As Integer) As Rectangle
            Dim v = View(), L = Lefts(s), T = Tops(s), hh = HeaderHeight(s), fz = Frozen(s)
            Dim n = Math.Min(s.Data.SpanAt(r, c), If(c < fz, fz, s.ColumnCount) - c)
            Dim x = v.X + L(c) - If(c < fz, 0, hBar.Value)
            Dim rect As New Rectangle(x, v.Y + hh + T(r) - vBar.Value, L(c + n) - L(c), T(r + 1) - T(r))
            Return Rectangle.Intersect(rect, Rectangle.FromLTRB(If(c < fz, v.X, v.X + L(fz)), v.Y + hh, v.Right, v.Bottom))
        End Function

        Private Shared Function Slot(edges As Integer(), p As Integer) As Integer
            For i = 0 To edges.Length - 2
                If p >= edges(i) AndAlso p < edges(i + 1) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The data cell (the start of its span) under a point; False over the header or outside.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Boolean
            Dim s = ActiveSheet, v = View()
            If s Is Nothing OrElse Not v.Contains(pt) OrElse pt.Y - v.Y < HeaderHeight(s) Then Return False
            Dim L = Lefts(s), x = pt.X - v.X
            If x >= L(Frozen(s)) Then x += hBar.Value
            Dim r = Slot(Tops(s), pt.Y - v.Y - HeaderHeight(s) + vBar.Value), c = Slot(L, x)
            If r < 0 OrElse c < 0 Then Return False
            row = r : col = s.Data.Anchor(r, c)
            Return True
        End Function

        Friend Sub EnsureVisible(s As SheetView, r As Integer, c As Integer)
            If s IsNot ActiveSheet OrElse r < 0 OrElse r >= s.RowCount OrElse c < 0 OrElse c >= s.ColumnCount Then Return
            UpdateScrollBars()
            Dim v = View(), L = Lefts(s), T = Tops(s), fz = Frozen(s)
            Dim viewH = v.Height - HeaderHeight(s)
            If T(r) < vBar.Value Then
                ScrollTo(vBar, T(r))
            ElseIf T(r + 1) > vBar.Value + viewH Then
                ScrollTo(vBar, T(r + 1) - viewH)
            End If
            If c < fz Then Return
            If L(c) - hBar.Value < L(fz) Then
                ScrollTo(hBar, L(c) - L(fz))
            ElseIf L(c + 1) - hBar.Value > v.Width Then
                ScrollTo(hBar, L(c + 1) - v.Width)
            End If
        End Sub
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            paintPending = False
            UpdateScrollBars()
            Dim g = e.Graphics, s = ActiveSheet
            Dim k = If(s?.ActiveSkin, SheetSkin.Plain)
            g.Clear(k.AreaBack)
            If s IsNot Nothing Then
                Dim v = View(), L = Lefts(s), T = Tops(s), hh = HeaderHeight(s), fz = Frozen(s)
                For pass = 0 To 1 ' the scrolled columns, then the frozen ones
                    Dim c0 = If(pass = 0, fz, 0), c1 = If(pass = 0, s.ColumnCount, fz) - 1
                    Dim x0 = v.X - If(pass = 0, hBar.Value, 0)
                    Dim clip = If(pass = 0, Rectangle.FromLTRB(v.X + L(fz), v.Y, v.Right, v.Bottom), New Rectangle(v.X, v.Y, L(fz), v.Height))
                    g.SetClip(clip)
                    PaintRow(g, s, s.Header, 0, v.Y, hh, c0, c1, x0, L, k)
                    g.SetClip(Rectangle.Intersect(clip, Rectangle.FromLTRB(v.X, v.Y + hh, v.Right, v.Bottom)))
                    For r = 0 To s.RowCount - 1
                        Dim y = v.Y + hh + T(r) - vBar.Value
                        If y >= v.Bottom Then Exit For
                        If y + T(r + 1) - T(r) > v.Y + hh Then PaintRow(g, s, s.Data, r, y, T(r + 1) - T(r), c0, c1, x0, L, k)
                    Next
                Next
                g.ResetClip()
            End If
            If border <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintRow(g As Graphics, s As SheetView, store As CellStore, r As Integer, y As Integer, h As Integer,
                             c0 As Integer, c1 As Integer, x0 As Integer, L As Integer(), k As SheetSkin)
            Dim c = c0
            While c <= c1
                Dim n = Math.Min(store.SpanAt(r, c), c1 - c + 1)
                PaintCell(g, s, store, r, c, New Rectangle(x0 + L(c), y, L(c + n) - L(c), h), k)
                c += n
            End While
        End Sub

        Private Sub PaintCell(g As Graphics, s As SheetView, store As CellStore, r As Integer, c As Integer, rect As Rectangle, k As SheetSkin)
            Dim head = store Is s.Header
            Dim active = Not head AndAlso r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex
            Using back As New SolidBrush(If(head, k.HeaderBack, If(active, k.SelectionBack, k.CellBack)))
                g.FillRectangle(back, rect)
            End Using
            Dim d = store.Find(r, c), font = store.FontAt(r, c), fore = If(head, k.HeaderFore, k.CellFore)
            Dim value = d?.Value, ct = d?.CellType, hAlign = store.HAlignAt(r, c), vAlign = store.VAlignAt(c)
            Dim inner As New RectangleF(rect.X + 3, rect.Y + 1, rect.Width - 6, rect.Height - 2)
            If head Then
                DrawText(g, If(value Is Nothing, DefaultLabel(s, c), Convert.ToString(value)), font, fore, inner,
                         CellHorizontalAlignment.Center, CellVerticalAlignment.Center, True)
            ElseIf TypeOf value Is Image Then
                Dim img = DirectCast(value, Image)
                Dim sc = Math.Min(inner.Width / img.Width, inner.Height / img.Height)
                Dim w = img.Width * sc, h = img.Height * sc
                Dim x = If(hAlign <= CellHorizontalAlignment.Left, inner.X, inner.X + (inner.Width - w) / 2)
                If sc > 0 Then g.DrawImage(img, x, inner.Y + (inner.Height - h) / 2, w, h)
            ElseIf TypeOf ct Is CheckBoxCellType Then
                Dim cap = Convert.ToString(DirectCast(ct, CheckBoxCellType).Caption).Replace(vbCr, "")
                Dim capH = If(cap = "", 0, CInt(g.MeasureString(cap, font).Height) + 2)
                Dim top = rect.Y + (rect.Height - 13 - capH) \ 2
                ControlPaint.DrawCheckBox(g, rect.X + (rect.Width - 13) \ 2, top, 13, 13,
                                          If(Convert.ToString(value) = "True", ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                DrawText(g, cap, font, fore, New RectangleF(rect.X, top + 15, rect.Width, capH), CellHorizontalAlignment.Center, CellVerticalAlignment.Top, False)
            ElseIf TypeOf ct Is ComboBoxCellType Then
                Dim bh = Math.Min(18, rect.Height - 2)
                ControlPaint.DrawComboButton(g, rect.Right - 18, rect.Y + (rect.Height - bh) \ 2, 16, bh, ButtonState.Flat)
                inner.Width -= 18
                DrawText(g, Convert.ToString(value), font, fore, inner, hAlign, vAlign, False)
            Else
                Dim tc = TryCast(ct, TextCellType), text = Convert.ToString(value)
                If tc IsNot Nothing AndAlso tc.PasswordChar <> ChrW(0) Then text = New String(tc.PasswordChar, text.Length)
                DrawText(g, text, font, fore, inner, hAlign, vAlign, tc IsNot Nothing AndAlso tc.WordWrap)
            End If
            Using p As New Pen(k.GridColor)
                If (k.Lines And GridLines.Vertical) <> 0 Then g.DrawLine(p, rect.Right - 1, rect.Y, rect.Right - 1, rect.Bottom - 1)
                If (k.Lines And GridLines.Horizontal) <> 0 Then g.DrawLine(p, rect.X, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
            If active Then
                Using p As New Pen(k.SelectionBorder, 2)
                    g.DrawRectangle(p, rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3)
                End Using
            End If
        End Sub

        Private Shared Sub DrawText(g As Graphics, text As String, font As Font, color As Color, rect As RectangleF,
                                    h As CellHorizontalAlignment, v As CellVerticalAlignment, wrap As Boolean)
            If String.IsNullOrEmpty(text) Then Return
            Using sf As New StringFormat, b As New SolidBrush(color)
                sf.Alignment = If(h = CellHorizontalAlignment.Center, StringAlignment.Center, If(h = CellHorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                sf.LineAlignment = If(v = CellVerticalAlignment.Top, StringAlignment.Near, If(v = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                g.DrawString(text.Replace(vbCr, ""), font, b, rect, sf)
            End Using
        End Sub

        ''' <summary>A header cell without a value shows A, B, … (R1C1: 1, 2, …).</summary>
        Private Shared Function DefaultLabel(s As SheetView, c As Integer) As String
            If s.ReferenceStyle = Model.ReferenceStyle.R1C1 Then Return (c + 1).ToString()
            Dim t = "", n = c + 1
            While n > 0
                n -= 1 : t = ChrW(65 + n Mod 26) & t : n \= 26
            End While
            Return t
        End Function
#End Region

#Region "Editing"
        Private Function EditableActive(ByRef s As SheetView, ByRef r As Integer, ByRef c As Integer) As Boolean
            s = ActiveSheet
            If s Is Nothing Then Return False
            r = s.ActiveRowIndex : c = s.ActiveColumnIndex
            Return r >= 0 AndAlso r < s.RowCount AndAlso c >= 0 AndAlso c < s.ColumnCount AndAlso Not s.Data.LockedAt(r, c)
        End Function

        ''' <summary>Edits the active cell by its type: ticks a check box, opens a combo's list, or opens the
        ''' text box (starting with the typed text, if any).</summary>
        Private Sub BeginEdit(typed As String)
            Dim s As SheetView = Nothing, r, c As Integer
            If Not EditableActive(s, r, c) Then Return
            Dim ct = s.Data.Find(r, c)?.CellType
            If TypeOf ct Is CheckBoxCellType Then
                If typed Is Nothing OrElse typed = " " Then s.Cells(r, c).Value = s.Cells(r, c).Text <> "True"
            ElseIf TypeOf ct Is ComboBoxCellType Then
                If typed Is Nothing Then OpenList(s, r, c, DirectCast(ct, ComboBoxCellType))
            ElseIf Not TypeOf ct Is ImageCellType Then
                EnsureVisible(s, r, c)
                Dim tc = TryCast(ct, TextCellType), rect = CellRect(s, r, c), text = s.Cells(r, c).Text
                editor.Multiline = tc IsNot Nothing AndAlso tc.Multiline
                editor.WordWrap = tc IsNot Nothing AndAlso tc.WordWrap
                editor.PasswordChar = If(tc Is Nothing, ChrW(0), tc.PasswordChar)
                editor.Font = s.Data.FontAt(r, c)
                editor.Text = If(typed Is Nothing, text, If(EditModeReplace, typed, text & typed))
                editor.Bounds = rect
                If Not editor.Multiline Then editor.Top = rect.Y + Math.Max(0, (rect.Height - editor.Height) \ 2)
                editSheet = s : editRow = r : editCol = c : editOld = s.Cells(r, c).Value
                editing = True
                If typed IsNot Nothing Then s.Cells(r, c).Value = editor.Text
                editor.Visible = True : editor.Focus() : editor.SelectionStart = editor.TextLength
            End If
        End Sub

        ''' <summary>The typed text goes into the cell at once, so whoever reads the cell sees it.</summary>
        Private Sub editor_TextChanged(sender As Object, e As EventArgs) Handles editor.TextChanged
            If editing Then editSheet.Cells(editRow, editCol).Value = editor.Text
        End Sub

        Private Sub EndEdit(cancel As Boolean, refocus As Boolean)
            If Not editing Then Return
            editing = False
            If cancel Then editSheet.Cells(editRow, editCol).Value = editOld
            If refocus Then Focus()
            editor.Visible = False
        End Sub

        Private Sub editor_Leave(sender As Object, e As EventArgs) Handles editor.Leave
            EndEdit(False, False)
        End Sub

        Private Sub editor_KeyDown(sender As Object, e As KeyEventArgs) Handles editor.KeyDown
            If IsGridKey(e.KeyCode) Then RaiseEvent DialogKey(Me, New DialogKeyEventArgs(e.KeyData))
        End Sub

        Private Sub OpenList(s As SheetView, r As Integer, c As Integer, ct As ComboBoxCellType)
            EnsureVisible(s, r, c)
            list.Items.Clear()
            If ct.Items IsNot Nothing Then list.Items.AddRange(ct.Items)
            list.Font = s.Data.FontAt(r, c)
            Dim i = list.Items.IndexOf(s.Cells(r, c).Text)
            If i < 0 AndAlso ct.ItemData IsNot Nothing Then i = Array.IndexOf(ct.ItemData, Convert.ToString(ct.EditorValue))
            list.SelectedIndex = If(i < list.Items.Count, i, -1)
            Dim rect = CellRect(s, r, c)
            Dim h = Math.Min(Math.Max(list.Items.Count, 1), 12) * list.ItemHeight + 4
            Dim w = Math.Max(rect.Width, ct.ListWidth)
            Dim y = If(rect.Bottom + h <= ClientSize.Height OrElse rect.Y - h < 0, rect.Bottom, rect.Y - h)
            list.SetBounds(Math.Max(0, Math.Min(rect.X, ClientSize.Width - w)), y, w, h)
            listSheet = s : listRow = r : listCol = c : listOpen = True
            list.Visible = True : list.BringToFront() : list.Focus()
        End Sub

        ''' <summary>Closes the combo list, writing item pick (unless -1) into the cell, and raises ComboCloseUp.</summary>
        Private Sub CloseList(pick As Integer)
            If Not listOpen Then Return
            listOpen = False
            If pick >= 0 Then listSheet.Cells(listRow, listCol).Value = list.Items(pick)
            If list.Focused Then Focus()
            list.Visible = False
            RaiseEvent ComboCloseUp(Me, New EditorNotifyEventArgs(listRow, listCol))
        End Sub

        Private Sub list_MouseUp(sender As Object, e As MouseEventArgs) Handles list.MouseUp
            Dim i = list.IndexFromPoint(e.Location)
            If i >= 0 Then CloseList(i)
        End Sub

        Private Sub list_Leave(sender As Object, e As EventArgs) Handles list.Leave
            CloseList(-1)
        End Sub
#End Region

#Region "Keys and mouse"
        Private Shared Function IsGridKey(k As Keys) As Boolean
            Return k = Keys.Back OrElse k = Keys.Delete OrElse k = Keys.Enter OrElse k = Keys.Tab OrElse (k >= Keys.Left AndAlso k <= Keys.Down)
        End Function

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return IsGridKey(keyData And Keys.KeyCode) OrElse MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>A typed character begins the edit of the active cell, not a button's mnemonic.</summary>
        Protected Overrides Function IsInputChar(charCode As Char) As Boolean
            Return Not Char.IsControl(charCode) OrElse MyBase.IsInputChar(charCode)
        End Function

        ''' <summary>Keys that end the text editor or the combo list.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim k = keyData And Keys.KeyCode, plain = (keyData And Keys.Modifiers) = Keys.None
            If editing AndAlso editor.Focused AndAlso (k = Keys.Escape OrElse k = Keys.Tab OrElse (k = Keys.Enter AndAlso plain) OrElse
                                                       (Not editor.Multiline AndAlso (k = Keys.Up OrElse k = Keys.Down))) Then
                If IsGridKey(k) Then RaiseEvent DialogKey(Me, New DialogKeyEventArgs(keyData))
                EndEdit(k = Keys.Escape, True)
                MyBase.OnKeyDown(New KeyEventArgs(keyData))
                If k <> Keys.Enter AndAlso k <> Keys.Escape Then MoveActive(k, (keyData And Keys.Shift) <> 0)
                Return True
            End If
            If listOpen AndAlso list.Focused AndAlso (k = Keys.Enter OrElse k = Keys.Escape) Then
                CloseList(If(k = Keys.Enter, list.SelectedIndex, -1))
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If IsGridKey(e.KeyCode) Then RaiseEvent DialogKey(Me, New DialogKeyEventArgs(e.KeyData))
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Tab : MoveActive(e.KeyCode, e.Shift)
                Case Keys.Enter, Keys.F2 : BeginEdit(Nothing)
            End Select
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            ' Not focused: a KeyDown handler opened another window.
            If e.Handled OrElse Not Focused OrElse Char.IsControl(e.KeyChar) Then Return
            BeginEdit(e.KeyChar.ToString())
            e.Handled = True
        End Sub

        Private Sub MoveActive(k As Keys, shift As Boolean)
            Dim s = ActiveSheet
            If s Is Nothing OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return
            Dim r = Math.Max(0, Math.Min(s.ActiveRowIndex, s.RowCount - 1)), c = Math.Max(0, Math.Min(s.ActiveColumnIndex, s.ColumnCount - 1))
            If k = Keys.Tab Then k = If(shift, Keys.Left, Keys.Right)
            Select Case k
                Case Keys.Up : r = Math.Max(0, r - 1)
                Case Keys.Down : r = Math.Min(s.RowCount - 1, r + 1)
                Case Keys.Left : c = Math.Max(0, c - 1)
                Case Keys.Right : c = Math.Min(s.ColumnCount - 1, c + s.Data.SpanAt(r, c))
            End Select
            s.SetActiveCell(r, s.Data.Anchor(r, c))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            EndEdit(False, False) : CloseList(-1)
            Dim s = ActiveSheet, r, c As Integer
            If Not HitTest(e.Location, r, c) Then Return
            s.SetActiveCell(r, c)
            RaiseEvent CellClick(Me, New CellClickEventArgs(r, c, e.Button))
            Dim ct = s.Data.Find(r, c)?.CellType
            If e.Button = MouseButtons.Left AndAlso s Is ActiveSheet AndAlso (TypeOf ct Is CheckBoxCellType OrElse TypeOf ct Is ComboBoxCellType) Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer
            If e.Button <> MouseButtons.Left OrElse Not HitTest(e.Location, r, c) Then Return
            Dim ct = ActiveSheet.Data.Find(r, c)?.CellType
            If Not (TypeOf ct Is CheckBoxCellType OrElse TypeOf ct Is ComboBoxCellType) Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If vBar.Visible Then ScrollTo(vBar, vBar.Value - e.Delta \ 2)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r = -1, c = -1
            HitTest(e.Location, r, c)
            If r = tipRow AndAlso c = tipCol Then Return
            tipRow = r : tipCol = c
            tipTimer.Stop() : tip.Hide(Me)
            If r >= 0 AndAlso TextTipPolicy <> TextTipPolicy.Off Then tipTimer.Start()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            tipTimer.Stop() : tip.Hide(Me) : tipRow = -1 : tipCol = -1
        End Sub

        Private Sub tipTimer_Tick(sender As Object, e As EventArgs) Handles tipTimer.Tick
            tipTimer.Stop()
            Dim a As New TextTipFetchEventArgs(tipRow, tipCol)
            RaiseEvent TextTipFetch(Me, a)
            If Not a.ShowTip OrElse String.IsNullOrEmpty(a.TipText) Then Return
            Dim p = PointToClient(Cursor.Position)
            tipText = a.TipText
            tip.Show(tipText, Me, p.X + 12, p.Y + 20)
        End Sub

        Private ReadOnly Property TipFont As Font
            Get
                Return If(TextTipAppearance.Font, Font)
            End Get
        End Property

        Private Sub tip_Popup(sender As Object, e As PopupEventArgs) Handles tip.Popup
            e.ToolTipSize = TextRenderer.MeasureText(tipText, TipFont) + New Size(8, 6)
        End Sub

        Private Sub tip_Draw(sender As Object, e As DrawToolTipEventArgs) Handles tip.Draw
            e.DrawBackground() : e.DrawBorder()
            TextRenderer.DrawText(e.Graphics, e.ToolTipText, TipFont, New Point(4, 3), SystemColors.InfoText)
        End Sub
#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then tipTimer.Dispose() : tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
