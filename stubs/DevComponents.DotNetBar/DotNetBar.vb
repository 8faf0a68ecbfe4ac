' Stand-in for the DevComponents DotNetBar controls and style types used by this project's designers;
' written from how the project calls them. Style settings are kept but not drawn; a ButtonX with
' sub items shows a drop-down arrow at its right edge that lists the visible ones.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Enum eButtonColor
        Flat
        OrangeWithBackground
        BlueWithBackground
    End Enum

    Public Enum eDotNetBarStyle
        Office2010
        StyleManagerControlled
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eColorSchemePart
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eBorderType
        SingleLine
    End Enum

    Public Class OfficeForm
        Inherits Form
        ''' <summary>
        ''' EnableGlass is only stored in this stub. The real OfficeForm uses it for its glass
        ''' frame, but here the form draws as a plain Windows Forms form whatever the value.
        ''' </summary>
        Public Property EnableGlass As Boolean = True
    End Class

    Public Class RoundRectangleShapeDescriptor
    End Class

    Public Class BaseItem
        Inherits Component
        Public Property Name As String
        Public Property Text As String
        Public Property ForeColor As Color
        Public Property GlobalItem As Boolean = True
        Public Property Visible As Boolean = True
        Public Event Click As EventHandler

        ''' <summary>
        ''' In this stub, Click fires only through this call, which ButtonX's drop-down makes when
        ''' an entry is picked. The real items also raise Click when the user picks them in a bar or
        ''' menu.
        ''' </summary>
        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem
    End Class

    Public Class ButtonX
        Inherits Button
        ''' <summary>Width of the drop-down arrow area at the right edge, shown when there are sub items.</summary>
        Public Const ArrowWidth As Integer = 16
        Private arrowHit As Boolean
        Private menu As ContextMenuStrip

        Public Property ColorTable As eButtonColor
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public ReadOnly Property SubItems As New List(Of BaseItem)

        ''' <summary>Opens the drop-down under the button with the sub items visible now; picking one raises its Click.</summary>
        Public Function ShowSubItems() As ContextMenuStrip
            If menu IsNot Nothing Then menu.Dispose()
            menu = New ContextMenuStrip()
            For Each it In SubItems.Where(Function(x) x.Visible)
                Dim item = it
                Dim mi = menu.Items.Add(item.Text)
                If Not item.ForeColor.IsEmpty Then mi.ForeColor = item.ForeColor
                AddHandler mi.Click, Sub() item.RaiseClick()
            Next
            menu.Show(Me, New Point(0, Height))
            Return menu
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            arrowHit = e.Button = MouseButtons.Left AndAlso SubItems.Count > 0 AndAlso e.X >= Width - ArrowWidth
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            arrowHit = False
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If arrowHit Then
                arrowHit = False
                ShowSubItems()
                Return
            End If
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If SubItems.Count = 0 Then Return
            Dim x = Width - ArrowWidth, y = Height \ 2
            e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
            e.Graphics.FillPolygon(SystemBrushes.ControlText, {New Point(x + 4, y - 2), New Point(x + 12, y - 2), New Point(x + 8, y + 2)})
        End Sub
    End Class

    Public Class ItemStyleColor
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ItemStyleColor
        Public ReadOnly Property BackColor2 As New ItemStyleColor
        Public ReadOnly Property BorderColor As New ItemStyleColor
        Public ReadOnly Property ForeColor As New ItemStyleColor
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
    End Class

    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
    End Class

    Public Class ElementStyle
        Public Property [Class] As String
        Public Property CornerType As eCornerType
    End Class

    Public Class LabelX
        Inherits Label
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    Namespace Controls
        Public Class TextBoxX
            Inherits TextBox
            Public ReadOnly Property Border As New ElementStyle
            Public Property PreventEnterBeep As Boolean

            Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
                If PreventEnterBeep AndAlso e.KeyChar = ChrW(13) Then e.Handled = True
                MyBase.OnKeyPress(e)
            End Sub
        End Class
    End Namespace

End Namespace
