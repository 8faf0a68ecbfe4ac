' Small stand-in for the FarPoint Spread grid control, written from how this project calls it:
' the cell types (text, check box, combo box, image). The FpSpread draws and edits by them.
Namespace FarPoint.Win.Spread.CellType

    Public MustInherit Class BaseCellType
        Implements IDisposable

        ''' <summary>The class name only, e.g. "TextCellType": the controllers branch on it.</summary>
        Public Overrides Function ToString() As String
            Return Me.GetType().Name
        End Function

        ''' <summary>Nothing to release: cells keep using the type after a caller disposes it.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        ''' <summary>Shown (and typed) in place of each character; ChrW(0) for none. Callers assign "" or "*".</summary>
        Public Property PasswordChar As Char
    End Class

    ''' <summary>Value True (ticked) or False; the caption is drawn under the box.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property Caption As String
        Public Property TextAlign As FarPoint.Win.ButtonTextAlign
    End Class

    ''' <summary>The cell's Value is the picked item's text.</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign
        Public Property Items As String()
        Public Property ItemData As String()
        Public Property ListWidth As Integer
        Friend EditorValue As Object

        ''' <summary>The item data the drop-down list selects when the cell's text is none of its items.</summary>
        Public Sub SetEditorValue(value As Object)
            EditorValue = value
        End Sub
    End Class

    ''' <summary>The cell's Value is an Image, drawn scaled to fit the cell whatever the Style.</summary>
    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As FarPoint.Win.RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer
    End Class

End Namespace
