' Stand-in for the DevExpress XtraEditors SimpleButton used by frmSetup's designer (btnShortCut);
' written from how the project calls it. When Appearance.Options.UseFont is set, the button's Font
' follows Appearance.Font.

Namespace DevExpress.XtraEditors

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject(Me)
    End Class

    ''' <summary>
    ''' Only Font is kept here. The real AppearanceObject also carries colors and other appearance
    ''' settings this stub lacks.
    ''' </summary>
    Public Class AppearanceObject
        Private ReadOnly owner As Control
        Private fontValue As Font

        Public Sub New(owner As Control)
            Me.owner = owner
            Options = New AppearanceOptions(Me)
        End Sub

        Public ReadOnly Property Options As AppearanceOptions

        Public Property Font As Font
            Get
                Return fontValue
            End Get
            Set(value As Font)
                fontValue = value
                Apply()
            End Set
        End Property

        Friend Sub Apply()
            If Options.UseFont AndAlso fontValue IsNot Nothing Then owner.Font = fontValue
        End Sub
    End Class

    Public Class AppearanceOptions
        Private ReadOnly owner As AppearanceObject
        Private useFontValue As Boolean

        Public Sub New(owner As AppearanceObject)
            Me.owner = owner
        End Sub

        Public Property UseFont As Boolean
            Get
                Return useFontValue
            End Get
            Set(value As Boolean)
                useFontValue = value
                owner.Apply()
            End Set
        End Property
    End Class

End Namespace
