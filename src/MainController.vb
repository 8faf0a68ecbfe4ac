Imports FarPoint.Win.Spread

''' <summary>
''' Hands the setup screen's Display and Save on to the controller of the chosen kind.
''' </summary>
Public Class MainController
    Private Shared _instance As MainController
    Private _sheet As SheetView

    Public Shared ReadOnly Property Instance As MainController
        Get
            If _instance Is Nothing Then
                _instance = New MainController()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' The forms hand in a sheet of their spread; the controllers draw on the sheet that spread
    ''' shows, so 사업자 정보 lands on the third sheet frmSetup makes active.
    ''' </summary>
    Public Property Sheet As SheetView
        Get
            Return If(_sheet?.FpSpread?.ActiveSheet, _sheet)
        End Get
        Set(value As SheetView)
            _sheet = value
        End Set
    End Property

    Public Property IsSaup As Boolean
    ''' <summary>
    ''' The first two characters of the chosen item: "01", "02", … .
    ''' </summary>
    Public Property Kwamok As String

    Public ReadOnly Property Kind As SetupKind
        Get
            If IsSaup Then Return SetupKind.Saup
            Return If(Kwamok = "01", SetupKind.Server, SetupKind.Client)
        End Get
    End Property

    Private ReadOnly Property Controller As ISetup
        Get
            Select Case Kind
                Case SetupKind.Saup : Return SaupController.Instance
                Case SetupKind.Server : Return ServerController.Instance
                Case Else : Return ClientController.Instance
            End Select
        End Get
    End Property

    Public Function Display() As Boolean
        Return Controller.Display()
    End Function

    Public Function Save() As Boolean
        Return Controller.Save()
    End Function
End Class
