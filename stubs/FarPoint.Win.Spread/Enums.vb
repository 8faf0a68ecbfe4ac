' Small stand-in for the FarPoint Spread grid control, written from how this project calls it:
' the enums, the sheet skin and the event arguments.
Namespace FarPoint.Win
    Public Enum ButtonTextAlign
        TextBottomPictTop
    End Enum

    Public Enum ButtonAlign
        Right
    End Enum

    Public Enum RenderStyle
        Tile
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum
End Namespace

Namespace FarPoint.Win.Spread

    ''' <summary>Callers also assign 1 for Left.</summary>
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    <Flags>
    Public Enum GridLines
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum TextTipPolicy
        Off
        Fixed
    End Enum

    Public Enum CursorType
        Normal
    End Enum

    Public Enum NonEmptyItemFlag
        Data
    End Enum

    ''' <summary>The colors a sheet is drawn with.</summary>
    Public Class SheetSkin
        Friend AreaBack As Color = SystemColors.AppWorkspace
        Friend CellBack As Color = Color.White
        Friend CellFore As Color = Color.Black
        Friend GridColor As Color = Color.LightGray
        Friend Lines As GridLines = GridLines.Both
        Friend HeaderBack As Color = SystemColors.Control
        Friend HeaderFore As Color = Color.Black
        Friend SelectionBorder As Color = SystemColors.Highlight
        Friend SelectionBack As Color = Color.FromArgb(220, 232, 252)

        ''' <summary>The look of a sheet without ActiveSkin.</summary>
        Friend Shared ReadOnly Plain As New SheetSkin()

        Private Sub New()
        End Sub

        ''' <summary>The argument list the controllers pass. Colors, flags and names not listed as
        ''' used are accepted and not drawn.</summary>
        Public Sub New(name As String, backColor As Color, cellBackColor As Color, cellForeColor As Color,
                       gridLineColor As Color, gridLines As GridLines, selectionBorderColor As Color,
                       headerForeColor As Color, headerBackColor As Color, color4 As Color, color5 As Color,
                       color6 As Color, color7 As Color, selectionBackColor As Color,
                       flag1 As Boolean, flag2 As Boolean, flag3 As Boolean, flag4 As Boolean,
                       flag5 As Boolean, flag6 As Boolean, flag7 As Boolean, flag8 As Boolean,
                       style1 As String, style2 As String, style3 As String, style4 As String, extra As Object)
            AreaBack = backColor : CellBack = cellBackColor : CellFore = cellForeColor
            GridColor = gridLineColor : Lines = gridLines
            HeaderBack = headerBackColor : HeaderFore = headerForeColor
            SelectionBorder = selectionBorderColor : SelectionBack = selectionBackColor
        End Sub
    End Class

    ''' <summary>A key pressed while the grid or its editor has the focus.</summary>
    Public Class DialogKeyEventArgs
        Inherits KeyEventArgs

        Public Sub New(keyData As Keys)
            MyBase.New(keyData)
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As MouseButtons

        Public Sub New(row As Integer, column As Integer, button As MouseButtons)
            Me.Row = row : Me.Column = column : Me.Button = button
        End Sub
    End Class

    ''' <summary>Set ShowTip and TipText to have the tip shown.</summary>
    Public Class TextTipFetchEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Property ShowTip As Boolean
        Public Property TipText As String

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
    End Class

End Namespace
