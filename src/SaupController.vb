Imports cspModCommon.JobCommon
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' 사업자 정보: businesses 01 to 04, each kept in the setup table under its own account, the
''' chosen Kwamok.
''' </summary>
Public Class SaupController
    Inherits SheetViewClass
    Implements ISetup

    Private Shared _instance As SaupController

    Public Shared ReadOnly Property Instance() As SaupController
        Get
            If _instance Is Nothing Then
                _instance = New SaupController()
            End If
            Return _instance
        End Get
    End Property

    Public Function Save() As Boolean Implements ISetup.Save
        Dim Control As New SetupController
        Control.Save(MainController.Instance.Kwamok)
        Return True
    End Function

    ''' <summary>
    ''' Row 1 is the 요양기관기호 (su_no 001) and row 2 the 상호 (002); rows 39 and 40 hold the
    ''' hospital's logo and seal, which frmSetup registers on a right click.
    ''' </summary>
    Public Function Display() As Boolean Implements ISetup.Display
        Dim ix As Integer

        With Sheet
            .RowCount = 0
            .Reset()
            .SheetName = "사업자 정보"
            ' Twelve value columns, as on the server sheet, so a value spanned from column 1 is
            ' the row's only value.
            .ColumnCount = 13
            .RowCount = 41
            .ColumnHeader.Cells(0, 0).Value = "명 칭"
            .ColumnHeader.Cells.Get(0, 1).ColumnSpan = 12
            .Columns(1).Label = "내 용"
            .FrozenColumnCount = 1

            DisplayChogiSetting()

            .Cells.Get(0, 0).Value = "사 업 자 정 보"
            AddSpan(0, 1, False, 1)
            .Cells.Get(1, 0).Value = "요양기관기호"
            AddSpan(1, 1, False, 1)
            .Cells.Get(2, 0).Value = "상호"
            AddSpan(2, 1, False, 1)
            For ix = 3 To 38
                AddSpan(ix, 1, True, 1)
            Next

            .Cells.Get(39, 0).Value = "병원로고 (오른쪽 클릭: 등록)"
            .Cells.Get(40, 0).Value = "병원직인 (오른쪽 클릭: 등록)"
            For ix = 39 To 40
                .Cells.Get(ix, 1).CellType = New ImageCellType
                AddSpan(ix, 2, True, 1)
            Next
        End With

        Dim Control As New SetupController
        Control.SuRead(MainController.Instance.Kwamok)

        Return True
    End Function
End Class
